' Holds the program's shared run-time state as public module fields: folder paths, print and
' layout measurements, text slots, counters, flags, colors, fonts and pens. Because this is a
' Module, every member is shared and can be reached unqualified from any code in the project. Any
' form can therefore read or overwrite a value that another form set, as DestinationEditorForm
' does when it builds its memo file path from MemoFolder. Fields with an initializer get their
' value when the module is first used. The others start as Nothing for strings, arrays and
' objects, and at their zero default for numbers and structures.
Imports System.IO.Directory
Imports Microsoft
Imports System.Math
Imports VB = Microsoft.VisualBasic
Module AppState
    ''' <summary>
    ''' This field has no initializer, so it is Nothing until assigned. The VB = operator treats
    ''' Nothing and "" as equal, but calling a String method on it before assignment throws
    ''' NullReferenceException.
    ''' </summary>
    Public CurrentProjectName As String
    ''' <summary>
    ''' A Const without an As clause takes its type from the literal, String here. Its value is
    ''' compiled into each place that uses it, so it cannot be changed at run time, unlike the
    ''' label-like public fields further down.
    ''' </summary>
    Public Const DevelopmentStatusLabel = "開発中"

    ''' <summary>
    ''' The folder fields start as "" rather than Nothing, so concatenating a file name onto an
    ''' unset folder still succeeds. For example, MemoFolder "" joined with "\F31_手配書のﾒﾓ.DAT" yields
    ''' a path at the root of the current drive. Each folder must therefore be assigned before any
    ''' file access uses it.
    ''' </summary>
    Public ProjectFolder As String = ""
    Public BackupFolder As String = ""

    ''stringは初期値がvbnullstring　numericは０
    Public TemplateFolder As String = ""

    Public MemoFolder As String = ""
    Public ExportFolder As String = ""
    Public ImportFolder As String = ""
    Public LogFolder As String = ""

    Public ReportFolder As String = ""
    '実行時間
    Public ArchiveFolder As String = ""
    Public TitleText As String 'ジョブコード
    '実行モード
    Public NoneOption As String = "行わない"

    Public Option01 As String = ""
    Public Option02 As String = ""
    Public Option03 As String = ""
    '"GLPRINTPAGESDIR" 表示実行時のページファイルデータの格納先
    Public Option04 As String = ""
    Public Option05 As String = ""
    Public CustomerName As String
    Public ProjectCode As String

    Public Option06 As String = ""
    Public Option07 As String = ""
    Public DrawingNumber As String
    Public DrawingTitle As String
    Public Designer As String
    Public Checker As String

    Public Approver As String
    ''' <summary>
    ''' Declared As Object, so it accepts any value, including boxed numbers. Members are resolved
    ''' by late binding at run time.
    ''' </summary>
    Public LastSelectedItem As Object
    ''再表示時のｽｷｬﾝｴﾗｰ発生数
    Public PageCount As Integer
    Public CopyCount As Integer
    ''実行時のエラー内容の報告
    Public StartupStatus As String = "起動途中"
    Public OutputFolderName As String
    Public SaveNotRequired As String = "保存は不必要"
    Public PaperWidth As Integer
    ''残計算フラグ
    Public PaperHeight As Integer
    ''送り状印字対象かを判定（顧客注文行数分）
    Public PageBreakPositions() As Integer
    ''出荷フラグを判定（顧客注文行数分）
    Public ColumnWidths() As Integer
    ''注文番号に重複しているかを判定（顧客注文行数分）
    Public RowHeights() As Integer
    ''ループカウント
    Public ChangeCount As Integer = 0
    ''' <summary>
    ''' The explicit zero matches the default that a numeric module field gets anyway. Nothing in
    ''' this module resets these counters, so code that needs a fresh count must set them back to
    ''' zero itself.
    ''' </summary>
    Public RefreshCount As Integer = 0
    Public PrinterName As String
    ''キー値でデータを取得
    Public Const GridColumnCount = 30
    Public Const GridRowCount = 21
    Public MarginTop As Integer
    Public MarginBottom As Integer

    ''アンケートの先頭取込行の反映
    ''アンケート読込行数（先頭行＋顧客数）
    Public MarginLeft As Integer
    Public MarginRight As Integer

    ''商品名
    Public DetailText01 As String
    Public DetailText02 As String
    Public DetailText03 As String
    ''価格
    Public DetailText04 As String
    Public DetailText05 As String
    Public DetailText06 As String
    Public DetailText07 As String

    '作成中だった場合、メニューを押すとプレビューを閉じる
    ''動的生成された作業画面
    Public DetailText08 As String
    Public DetailText09 As String
    Public DetailText10 As String
    Public DetailText11 As String
    Public DetailText12 As String
    Public DetailText13 As String
    Public DetailText14 As String
    Public DetailText15 As String
    Public DetailText16 As String
    Public DetailText17 As String
    Public DetailText18 As String
    Public DetailText19 As String
    Public DetailText20 As String
    Public DetailText21 As String
    Public DetailText22 As String
    ''共通設定導入

    ''確定行の範囲（必須）
    Public ShortSetting01 As Int16
    ''' <summary>
    ''' Int16 holds only -32768 to 32767. With VB's default integer overflow checks, assigning a
    ''' larger Integer to these settings throws OverflowException instead of wrapping around.
    ''' </summary>
    Public ShortSetting02 As Int16
    Public ShortSetting03 As Int16
    Public ShortSetting04 As Int16
    ''ID行ターミナル単位での格納行（必須）
    Public ShortSetting05 As Int16
    ''項目詳細情報行（必須）
    Public ShortSetting06 As Int16
    ''キー行範囲（必須）
    Public ShortSetting07 As Int16
    Public ShortSetting08 As Int16
    ''他資料範囲
    Public ShortSetting09 As Int16
    Public ShortSetting10 As Int16
    Public ShortSetting11 As Int16
    Public ShortSetting12 As Int16
    ''各画面共通機能（必須）
    Public ShortSetting13 As Int16
    Public ShortSetting14 As Int16
    Public ShortSetting15 As Int16
    Public ShortSetting16 As Int16
    ''採用する既定値がない場合の共通スペース
    Public ShortSetting17 As Int16
    Public ShortSetting18 As Int16
    Public FormatCode As String
    ''' <summary>
    ''' Arrays declared with empty parentheses are Nothing until ReDim or an assignment creates
    ''' them. Reading Length or any element before that throws NullReferenceException. This applies
    ''' to every unbounded array field here.
    ''' </summary>
    Public SheetNames() As String
    ''13=cm（クリア）  16=r5 △
    '17=macro行　１～途中まで
    Public LabelText01 As String
    Public LabelText02 As String
    Public LabelText03 As String
    Public LabelText04 As String
    Public LabelText05 As String
    Public LabelText06 As String
    Public LabelText07 As String
    Public PathPart01 As String
    Public PathPart02 As String
    Public PathPart03 As String
    Public PathPart04 As String
    Public PathPart05 As String
    Public PathPart06 As String
    Public RevisionNumber As Integer
    ''' <summary>
    ''' Color is a structure, so assigning this field to a control copies the value. Changing the
    ''' field later does not recolor controls that already took it.
    ''' </summary>
    Public WarningColor As System.Drawing.Color = System.Drawing.Color.Yellow
    Public BackgroundColor As System.Drawing.Color = System.Drawing.Color.White
    Public FormBackColor As System.Drawing.Color = System.Drawing.SystemColors.Control
    ''ワークシート名
    ''            ''再表示時のシート名と、旧コード名
    Public ReportTitle As String
    ''' <summary>
    ''' No initializer, so this holds Color.Empty, whose IsEmpty is True. That is a distinct value
    ''' from black or transparent until something assigns a real color.
    ''' </summary>
    Public HighlightColor As System.Drawing.Color
    Public BorderColor As System.Drawing.Color

    Public GridSize01 As Int16 = 44

    Public GridSize02 As Int16 = 44

    Public GridSize03 As Int16 = 50

    Public NoteText01 As String
    Public NoteText02 As String
    Public NoteText03 As String
    Public NoteText04 As String
    Public NoteText05 As String
    Public NoteText06 As String
    Public NoteText07 As String

    Public ScaleX As Single
    Public ScaleY As Single
    ''' <summary>
    ''' ZoomRatio is Double while the scale and offset fields are Single. Arithmetic that mixes them
    ''' widens to Double, and storing the result back into a Single field narrows it and may lose
    ''' precision.
    ''' </summary>
    Public ZoomRatio As Double
    Public OffsetX As Single
    Public OffsetY As Single

    Public Caption01 As String
    Public Caption02 As String
    Public Caption03 As String
    Public Caption04 As String
    Public Caption05 As String
    Public Caption06 As String
    Public Caption07 As String
    Public Caption08 As String
    Public Caption09 As String
    Public Caption10 As String
    Public Caption11 As String
    ''' <summary>
    ''' Decimal keeps base-10 values exactly, so 0.1D * 3 equals 0.3 with no binary rounding, unlike
    ''' the Single measurement fields.
    ''' </summary>
    Public UnitPrice As Decimal
    Public UnitPrices() As Decimal

    Public LineThickness1 As Single
    Public LineThickness2 As Single
    Public LineThickness3 As Single
    Public LineThickness4 As Single
    Public LineThickness5 As Single

    Public TagText01 As String
    Public TagText02 As String

    Public Gap01 As Single
    Public Gap02 As Single
    Public Gap03 As Single
    Public Gap04 As Single
    Public Gap05 As Single
    Public Gap06 As Single
    Public Gap07 As Single
    Public Gap08 As Single

    Public LayoutMode01 As Int16

    Public LayoutMode02 As Int16

    Public ValueText01 As String
    Public ValueText02 As String
    Public ValueText03 As String
    Public ValueText04 As String
    Public ValueText05 As String
    Public ValueText06 As String
    Public ValueText07 As String
    Public ValueText08 As String
    Public ValueText09 As String

    Public Measure01 As Single
    Public Measure02 As Single
    Public Measure03 As Single
    Public Measure04 As Single

    Public Measure05 As Single
    Public Measure06 As Single
    Public Measure07 As Single
    Public Measure08 As Single

    Public PaperSize As String = "A4"

    Public Measure09 As Single
    Public PreviewLabel As String = "ﾌﾟﾚﾋﾞｭｰ"
    Public Measure10 As Single
    Public Measure11 As Single
    Public Measure12 As Single
    Public Measure13 As Single
    Public Measure14 As Single
    ''' <summary>
    ''' Stored as Single, so the field holds the nearest single-precision value to 5.7. A test
    ''' against it should allow a small tolerance rather than use =.
    ''' </summary>
    Public DefaultScale As Single = 5.7
    Public Measure15 As Single
    Public Measure16 As Single
    Public Measure17 As Single
    Public Measure18 As Single
    Public Measure19 As Single
    Public Measure20 As Single

    Public Measure21 As Single
    Public Counter01 As Integer
    Public InitialIndex As Integer = 0
    Public Counter02 As Integer
    Public Counter03 As Integer

    ''' <summary>
    ''' These fonts are each created once when the module initializes, sized in points, and shared
    ''' by every caller. Disposing one of them breaks every later drawing that uses it, so no caller
    ''' should dispose them.
    ''' </summary>
    Public TitleFont As Font = New Font("ＭＳ 明朝", 26) '変わらないフォーム
    Public HeadingFont As Font = New Font("ＭＳ 明朝", 20)
    Public SubtitleFont As Font = New Font("ＭＳ 明朝", 16) '変わらないフォーム

    Public LargeFont As Font = New Font("ＭＳ 明朝", 14)
    Public BodyFont As Font = New Font("ＭＳ 明朝", 12)
    Public SmallBodyFont As Font = New Font("ＭＳ 明朝", 11)
    Public NoteFont As Font = New Font("ＭＳ 明朝", 9)
    Public CaptionFont As Font = New Font("ＭＳ 明朝", 8)
    Public FineFont As Font = New Font("ＭＳ 明朝", 7)
    Public TinyFont As Font = New Font("ＭＳ 明朝", 6)
    Public MicroFont As Font = New Font("ＭＳ 明朝", 4)

    ''' <summary>
    ''' These pens are shared the same way as the fonts. Their widths are measured in the page unit
    ''' of whatever Graphics draws with them, and Pen properties can be changed. Setting Width or
    ''' Color on one of them changes it for every later drawer.
    ''' </summary>
    Public HairlinePen As Pen = New Pen(Color.Black, 0.1)
    Public ThinPen As Pen = New Pen(Color.Black, 0.2)
    Public MediumPen As Pen = New Pen(Color.Black, 0.5)
    Public WhitePen As Pen = New Pen(Color.White, 0.1)

    ''形式
    Public Index01 As Integer
    Public Index02 As Integer
    Public Index03 As Integer
    Public Name01 As String
    Public Name02 As String
    Public Name03 As String
    Public Setting01 As Integer
    Public Setting02 As Integer
    Public Setting03 As Integer
    Public Setting04 As Integer
    Public Setting05 As Integer
    Public Setting06 As Integer
    Public Setting07 As Integer
    Public Setting08 As Integer
    Public Setting09 As Integer
    Public Setting10 As Integer

    Public ListItems01() As String
    Public ListItems02() As String
    Public SelectedValue As Object
    Public Flag01 As Integer
    Public Flag02 As Integer
    Public Flag03 As Integer
    Public Flag04 As Integer
    Public Flag05 As Integer
    Public Flag06 As Integer
    Public Flag07 As Integer
    Public Flag08 As Integer
    Public Flag09 As Integer
    Public Flag10 As Integer
    Public Flag11 As Integer
    Public Title01 As String
    Public Title02 As String
    Public Title03 As String
    Public Title04 As String
    Public Title05 As String
    Public Ratio01 As Single
    Public Ratio02 As Single
    Public Ratio03 As Single
    Public Ratio04 As Single
    Public Step01 As Integer
    Public Step02 As Integer
    Public Label01 As String
    Public Label02 As String
    Public Label03 As String
    Public Label04 As String
    Public Const DefaultLimit = 901
    ''' <summary>
    ''' Limit starts at 0, not at DefaultLimit (901). Nothing in this module copies one into the
    ''' other.
    ''' </summary>
    Public Limit As Integer
    Public Padding01 As Single
    Public Padding02 As Single
    Public Padding03 As Single
    Public Padding04 As Single
    Public Padding05 As Single
    Public Padding06 As Single
    Public Path01 As String
    Public Path02 As String
    Public Path03 As String
    Public Level As Integer
    Public Path04 As String
    Public Path05 As String
    Public Padding07 As Single
    Public Padding08 As Single
    Public Padding09 As Single
    Public Path06 As String
    Public Padding10 As Single
    Public Padding11 As Single
    Public Stage As Integer
    Public Padding12 As Single
    Public Padding13 As Single
    Public Padding14 As Single
    Public Padding15 As Single
    Public Padding16 As Single

    Public Path07 As String
    Public Path08 As String
    Public Path09 As String
    Public Path10 As String
    Public Path11 As String

    Public Path12 As String
    Public Padding17 As Single
    Public Padding18 As Single
    Public Padding19 As Single
    Public Count01 As Integer
    Public Count02 As Integer
    Public Count03 As Integer
    Public Count04 As Integer
    Public Count05 As Integer
    Public Count06 As Integer
    Public Path13 As String

    Public Path14 As String

    Public Padding20 As Single
    Public Padding21 As Single
    Public Paths() As String
    ''F16_貼り付けが完了した更新機能ターミナル番号を取得

    Public Mode01 As Int16
    Public Text01 As String
    Public Text02 As String
    Public Padding22 As Single

    Public Text03 As String
    Public Text04 As String
    Public Text05 As String
    Public Text06 As String

    Public Count07 As Integer

    Public Count08 As Integer
    Public StatusNote As String = ""
    Public Text07 As String
    Public Text08 As String
    Public Text09 As String
    Public Text10 As String
    Public Count09 As Integer

    Public Value01 As Object

    Public Value02 As Object
    Public Text11 As String
    Public Text12 As String
    Public Text13 As String
    Public Text14 As String

    Public Count10 As Integer

    Public Text15 As String
    Public Text16 As String

    Public Lines() As String
    Public Text17 As String
    Public Text18 As String
    Public Text19 As String
    Public Text20 As String

    Public Text21 As String
    Public Text22 As String

    Public Value03 As Object

    Public Value04 As Object

    Public Value05 As Object

    Public Value06 As Object

    Public Count11 As Integer
    Public Text23 As String
    Public Text24 As String

    ''' <summary>
    ''' An array bound of 20 gives 21 elements, indexed 0 to 20. They are allocated when the module
    ''' initializes, so unlike the unbounded arrays these exist from the start, although each
    ''' element is Nothing until set.
    ''' </summary>
    Public RowLabels(20) As String
    Public ColumnLabels(20) As String
    Public Rows() As String
    Public Text25 As String
    Public Text26 As String
    Public Text27 As String
    Public Text28 As String
    Public Text29 As String
    Public Text30 As String
    Public Const ConfigPhrase = "CONFIG_PASSPHRASE_PLACEHOLDER"
    Public Text31 As String
    Public Text32 As String
    Public Text33 As String
    Public Text34 As String
    Public Text35 As String

    Public Count12 As Integer

    Public Count13 As Integer

    Public Count14 As Integer

    Public Count15 As Integer
    Public Count16 As Integer

    ''パス
    Public ExtraNote As String = ""
    Public Text36 As String
    Public Text37 As String
    Public Text38 As String
    Public Text39 As String
    ''施錠時、正常に完了した処理
    Public Mode02 As Int16
    Public Text40 As String
    Public Text41 As String
    Public Text42 As String
    ''再表示時、正常に完了した処理
    Public Mode03 As Int16
    Public Text43 As String
    Public Text44 As String
    Public Text45 As String

    Public Mode04 As Int16

    Public Count17 As Integer

    Public Count18 As Integer

    Public Count19 As Integer

    ''' <summary>
    ''' An unassigned String field joined with &amp; behaves as "", but calling a method such as
    ''' Trim on it directly throws NullReferenceException.
    ''' </summary>
    Public Text46 As String
    Public Text47 As String
End Module

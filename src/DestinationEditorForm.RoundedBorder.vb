' Draws a rounded-rectangle outline: straight edges are shortened by the corner radius at each
' end, and a quarter arc fills each corner, with position, size and radius read from AppState.
Option Explicit On
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports VB = Microsoft.VisualBasic 'VisualBasicはほぼ全部の名前空間をデフォルトでインポートしてるから
Imports System.Math

Partial Public Class DestinationEditorForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both parameters are Object, so the drawline and drawarc calls are late-bound and a missing
    ''' member fails only at run time.
    ''' </summary>
    Private Sub DrawRoundedBorder(ByVal graphics As Object, ByVal pen As Object)

        '枠の座標
        '左上、右上、左下、右下
        Dim suti1, suti2, suti3, suti4 As Single
        suti1 = AppState.Measure10
        suti2 = AppState.Measure11
        '幅と高さ
        Dim suti3a, suti4a As Single
        suti3a = AppState.Measure12
        suti4a = AppState.Measure13
        '枠の余白
        Dim suti3c, suti4c As Single
        suti3c = AppState.Measure14
        ' The arc box is twice the radius; with Measure14 = 5, edges stop 5 short of each corner
        ' and each arc sits in a 10x10 square.
        suti4c = AppState.Measure14 * 2

        '枠線
        '上
        graphics.drawline(pen, suti1 + suti3c, suti2, suti1 + suti3a - suti3c, suti2)
        '下
        graphics.drawline(pen, suti1 + suti3c, suti2 + suti4a, suti1 + suti3a - suti3c, suti2 + suti4a)
        '左
        graphics.drawline(pen, suti1, suti2 + suti3c, suti1, suti2 + suti4a - suti3c)
        '右
        graphics.drawline(pen, suti1 + suti3a, suti2 + suti3c, suti1 + suti3a, suti2 + suti4a - suti3c)
        '枠端(左上、右上、左下、右下)
        'arcは、右を0度として時計周りに増えていく角度
        graphics.drawarc(pen, suti1, suti2, suti4c, suti4c, 180, 90)
        ' The right-side arc boxes start at left + width - diameter so the arcs meet the right
        ' edge.
        graphics.drawarc(pen, suti1 + suti3a - suti4c, suti2, suti4c, suti4c, 270, 90)
        graphics.drawarc(pen, suti1, suti2 + suti4a - suti4c, suti4c, suti4c, 90, 90)
        graphics.drawarc(pen, suti1 + suti3a - suti4c, suti2 + suti4a - suti4c, suti4c, suti4c, 0, 90)

        AppState.CurrentProjectName = AppState.CurrentProjectName

    End Sub


End Class

Namespace Global.App.Devices

    ''' <summary>
    ''' The files reach the default form instances and My.Computer through this module.
    ''' </summary>
    Friend Module MainContext

        Public ReadOnly Property CatalogStore As Global.App.Printing.My.MyProject.MyForms
            Get
                Return Global.App.Printing.My.MyProject.Forms
            End Get
        End Property

        Public ReadOnly Property FileHelper As Global.App.Printing.My.MyComputer
            Get
                Return Global.App.Printing.My.MyProject.Computer
            End Get
        End Property
    End Module
End Namespace

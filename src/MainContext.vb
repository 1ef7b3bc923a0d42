Namespace Global.App.Devices

    ''' <summary>
    ''' The registration routine reaches My.Computer through this module.
    ''' </summary>
    Friend Module MainContext

        Public ReadOnly Property FileHelper As Global.App.Printing.My.MyComputer
            Get
                Return Global.App.Printing.My.MyProject.Computer
            End Get
        End Property
    End Module
End Namespace

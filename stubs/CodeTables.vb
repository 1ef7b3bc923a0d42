' STAND-IN, not the program's own code. The maker's code tables of the registration mechanism
' (FillArray01-10 and FillArray51-60, called by RegistrationForm) are not part of these sources
' and are not rebuilt here. Each routine only puts a fixed placeholder text into AppState.Rows(n),
' so that the registration screen opens and shows its codes. The placeholders are not the maker's
' tables: the remittance ID, contact number and expected PIN that RegistrationForm builds from them
' mean nothing to the maker.
Module CodeTables

    Private Sub FillPlaceholder(ByVal n As Integer)
        AppState.Rows(n) = "STANDIN" & Format(n, "00")
    End Sub

    Public Sub FillArray01()
        FillPlaceholder(1)
    End Sub

    Public Sub FillArray02()
        FillPlaceholder(2)
    End Sub

    Public Sub FillArray03()
        FillPlaceholder(3)
    End Sub

    Public Sub FillArray04()
        FillPlaceholder(4)
    End Sub

    Public Sub FillArray05()
        FillPlaceholder(5)
    End Sub

    Public Sub FillArray06()
        FillPlaceholder(6)
    End Sub

    Public Sub FillArray07()
        FillPlaceholder(7)
    End Sub

    Public Sub FillArray08()
        FillPlaceholder(8)
    End Sub

    Public Sub FillArray09()
        FillPlaceholder(9)
    End Sub

    Public Sub FillArray10()
        FillPlaceholder(10)
    End Sub

    Public Sub FillArray51()
        FillPlaceholder(1)
    End Sub

    Public Sub FillArray52()
        FillPlaceholder(2)
    End Sub

    Public Sub FillArray53()
        FillPlaceholder(3)
    End Sub

    Public Sub FillArray54()
        FillPlaceholder(4)
    End Sub

    Public Sub FillArray55()
        FillPlaceholder(5)
    End Sub

    Public Sub FillArray56()
        FillPlaceholder(6)
    End Sub

    Public Sub FillArray57()
        FillPlaceholder(7)
    End Sub

    Public Sub FillArray58()
        FillPlaceholder(8)
    End Sub

    Public Sub FillArray59()
        FillPlaceholder(9)
    End Sub

    Public Sub FillArray60()
        FillPlaceholder(10)
    End Sub

End Module

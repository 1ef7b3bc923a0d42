Partial Module RowPrinter
    ''' <summary>
    ''' target is called late bound, so it must offer a drawline accepting a pen and four
    ''' coordinates; x and length are converted to Single.
    ''' </summary>
    Public Sub DrawLineSweep(ByVal target As Object, ByVal unused As Object, ByVal x As Object, ByVal length As Object)

        Dim startX As Single = x
        Dim startY As Single = AppState.Measure02 + 0.5
        Dim baseX As Single = x
        ' Example: Measure02 = 10 and length = 3 put every line between y 10.5 and 13.5.
        Dim endY As Single = startY + length
        Dim endX As Single

        ' End x steps by 0.1 from baseX - 0.5 to baseX + 0.5. With x = 20, ends run 19.5 to 20.5,
        ' and the baseX - 0 line is vertical.
        endX = baseX - 0.5
        target.drawline(AppState.HairlinePen, startX, startY, endX, endY)
        endX = baseX - 0.4
        target.drawline(AppState.HairlinePen, startX, startY, endX, endY)
        endX = baseX - 0.3
        target.drawline(AppState.HairlinePen, startX, startY, endX, endY)
        endX = baseX - 0.2
        target.drawline(AppState.HairlinePen, startX, startY, endX, endY)
        endX = baseX - 0.1
        target.drawline(AppState.HairlinePen, startX, startY, endX, endY)

        endX = baseX - 0
        target.drawline(AppState.HairlinePen, startX, startY, endX, endY)

        endX = baseX + 0.1
        target.drawline(AppState.HairlinePen, startX, startY, endX, endY)

        endX = baseX + 0.2
        target.drawline(AppState.HairlinePen, startX, startY, endX, endY)

        endX = baseX + 0.3
        target.drawline(AppState.HairlinePen, startX, startY, endX, endY)

        endX = baseX + 0.4
        target.drawline(AppState.HairlinePen, startX, startY, endX, endY)

        endX = baseX + 0.5
        target.drawline(AppState.HairlinePen, startX, startY, endX, endY)
    End Sub
End Module

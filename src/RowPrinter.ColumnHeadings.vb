' Draws a table's column headings: for each extra column, a vertical hairline at the column's
' right edge, running from y = cc down by DefaultScale times cd, with the column's caption centred
' in it. The x positions build up from Measure15 by adding each Columns width in index order.
' Afterwards, a sort-key caption and a sort-order caption are written side by side just above the
' top edge. DrawLegendWithDashes differs only in dashing the lines of columns 3, 5 and 7.
Option Explicit On

Imports System.Windows
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Math
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Partial Module RowPrinter

    Private Sub DrawLegendWithDashes(ByVal gm, ByVal cc, ByVal cd)

        Dim ll As Single, lp As Single, rb As Single, rc As Single
        rc = Measure15
        rb = Measure15 + Measure17
        Dim lr As Single, lq As Single
        Dim lc As Single = 1.0!
        Dim du As String = ""

        '******************************************************************************
        '左の部材表
        lq = cc
        lp = cc + DefaultScale * cd


        Dim ls As Single, lt As Single = 0

        For lh As Integer = 1 To ExtraColumnCount

            du = Columns(lh).Caption
            lt = Columns(lh).Width

            ll = gm.MeasureString(du, SmallBodyFont).Width

            ' This is the right edge of column lh. With Measure15 = 10 and widths 40 then 60, the
            ' lines fall at x = 50 and x = 110.
            rc = Measure15 + ls + lt
            rb = rc

            Select Case lh
                Case 3, 5, 7
                    Dim p() As Single = {6, 6}
                    ' Setting DashPattern makes the shared pen custom-dashed, so DashStyle is set
                    ' back to Solid afterwards to keep later HairlinePen lines solid.
                    HairlinePen.DashPattern = p
                    gm.drawline(HairlinePen, rc, lq, rb, lp)
                    HairlinePen.DashStyle = Drawing2D.DashStyle.Solid
                Case Else
                    gm.drawline(HairlinePen, rc, lq, rb, lp)
            End Select

            If lh <= ExtraColumnCount - 1 Then
                lr = Measure15 + ls + (lt / 2!) - (ll / 2!)
            Else
                ' The last caption is centred over the space left up to Measure17, not over its
                ' own width. With ls = 40 and Measure17 = 200, its centre is at 10 + 40 + 80.
                lr = Measure15 + ls + ((Measure17 - ls) / 2!) - (ll / 2!)
            End If

            gm.DrawString(du, SmallBodyFont, Brushes.Black, lr, lq + lc)

            ls += lt

        Next

        du = "部材のｿｰﾄｷｰ → " + Text07 + "(" + Text08 + ")"
        ll = gm.MeasureString(du, TinyFont).Width
        lr = Measure15
        gm.DrawString(du, TinyFont, Brushes.Black, lr, lq - 3)

        du = "部材の並び順 → " + Text09
        lr = Measure15 + ll + 5
        gm.DrawString(du, TinyFont, Brushes.Black, lr, lq - 3)

    End Sub
    Private Sub DrawLegend(ByVal gm, ByVal cc, ByVal cd)

        Dim ll As Single, lp As Single, rb As Single, rc As Single
        rc = Measure15
        rb = Measure15 + Measure17
        Dim lr As Single, lq As Single
        Dim lc As Single = 1.0!
        Dim du As String = ""

        '******************************************************************************
        '左の部材表
        lq = cc
        lp = cc + DefaultScale * cd


        Dim ls As Single, lt As Single = 0

        For lh As Integer = 1 To ExtraColumnCount

            du = Columns(lh).Caption
            lt = Columns(lh).Width

            ll = gm.MeasureString(du, SmallBodyFont).Width

            rc = Measure15 + ls + lt
            rb = rc
            gm.drawline(HairlinePen, rc, lq, rb, lp)

            If lh <= ExtraColumnCount - 1 Then
                lr = Measure15 + ls + (lt / 2!) - (ll / 2!)
            Else
                lr = Measure15 + ls + ((Measure17 - ls) / 2!) - (ll / 2!)
            End If

            gm.DrawString(du, SmallBodyFont, Brushes.Black, lr, lq + lc)

            ls += lt

        Next

        du = "部材のｿｰﾄｷｰ → " + Text07 + "(" + Text08 + ")"
        ll = gm.MeasureString(du, TinyFont).Width
        lr = Measure15
        gm.DrawString(du, TinyFont, Brushes.Black, lr, lq - 3)

        du = "部材の並び順 → " + Text09
        ' ll still holds the sort-key text's measured width, so the order text starts 5 units past
        ' the end of it.
        lr = Measure15 + ll + 5
        gm.DrawString(du, TinyFont, Brushes.Black, lr, lq - 3)

    End Sub
End Module

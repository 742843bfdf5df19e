Option Strict Off
Option Explicit On

Partial Module ModPTC

    ''' <summary>
    ''' Shows the hours of each fortnight and the child's shares of the year on a 52-week hourly
    ''' form. The figures are formulas on sheet 1 of the child's workbook (PTHADATA.PTD): row 3 + n
    ''' holds fortnight n (mother hours in column 5, father in 6, D-S-L in 7), row 30 the year's
    ''' totals and row 31 the mother's and father's percent of the M and F hours, which Label10 and
    ''' Label9 show as "nn%" for setAHStatusBarPercent and DisplayF1Book_EndRecalc.
    ''' </summary>
    Public Sub RefreshHourlyLabels(ByRef frm As frmHrlyAnnual)
        Dim i As Short

        writeLogItem("RefreshHourlyLabels", False)

        For i = 1 To 26
            frm.lblMhrs(i).Text = frm.F1Book1.TextSRC(1, i + 3, 5)
            frm.lblFhrs(i).Text = frm.F1Book1.TextSRC(1, i + 3, 6)
            frm.lblDSLhrs(i).Text = frm.F1Book1.TextSRC(1, i + 3, 7)
        Next i

        frm.Label7.Text = frm.F1Book1.TextSRC(1, 30, 5)
        frm.Label8.Text = frm.F1Book1.TextSRC(1, 30, 6)
        frm.Label12.Text = frm.F1Book1.TextSRC(1, 30, 7)
        frm.Label10.Text = frm.F1Book1.TextSRC(1, 31, 5) & "%"
        frm.Label9.Text = frm.F1Book1.TextSRC(1, 31, 6) & "%"
    End Sub

End Module

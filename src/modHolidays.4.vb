' Copies a holiday table, kept in named cells of a spreadsheet control, into the controls of the
' holidays form one holiday row at a time. For each value the method selects a named cell in the
' book hosted on the passed annual form, reads that cell back, and writes it into the matching
' element of a control array on frmHolidays. Control index k always corresponds to row number k+1
' in the cell names. Option Strict Off lets the untyped cell values be converted implicitly into
' Text, Date and CheckState targets. The book's active sheet is shared state: it is saved first
' and written back last, so the caller ends with the same sheet it had.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports PowerPackLib = Microsoft.VisualBasic.PowerPacks

Partial Module modHolidays
	
	
	''' <summary>
	''' Writes into frmHolidays through its default instance, not through a parameter, so the form
	''' that receives the values is whichever default instance exists when the call runs. The only
	''' source is the F1Book1 control on subcurform, and only its Sheet, Selection, CtlText, Entry
	''' and get_DefinedName members are used. Each cell name is a group prefix plus a row number (N1
	''' to N14, CH1 to CH2, J1 to J8, I1 to I2, F1 to F8, U1 to U12) plus a suffix of START, END,
	''' TEXT or INCLUDE. A row loads only if its names exist in the book.
	''' </summary>
	Public Sub GetOVHolidaysFromF1bookandPopulateForm(ByRef subcurform As PT.frmPTANNUALForm)

        'THIS SUB CAN ONLY BE CALLED FROM PTSUBS
        Dim TMPCURSHEET As Integer
        ' The active sheet index is kept because selecting a defined name can leave a different
        ' sheet active. It is written back to F1Book1.Sheet as the final step, after row U12. The
        ' On Error Resume Next that follows covers the whole method: any statement that raises is
        ' skipped and execution goes on. A missing name or an unconvertible cell therefore affects
        ' only its own control, which keeps its previous value, and never stops the rest of the
        ' load.
        TMPCURSHEET = subcurform.F1Book1.Sheet
        'added rel hols
        On Error Resume Next

        'Reading public holidays
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("N1START")
        ' The date is shown only when the selected cell's text passes IsDate or IsNumeric; the
        ' test uses CtlText rather than Entry. A blank cell fails both tests, so the label is
        ' cleared instead of keeping a stale value.
        If (IsDate(subcurform.F1Book1.CtlText) Or IsNumeric(subcurform.F1Book1.CtlText)) Then
            ' FromOADate reads the value as an OLE Automation serial: the whole part counts days
            ' from the epoch and the fraction is the time of day. For example, 10.25 gives the
            ' tenth day after the epoch at 06:00. The conversion to Double is implicit because
            ' Option Strict is Off. If the text passes IsDate but cannot be converted to a number,
            ' the statement raises and is skipped, and the label keeps its earlier text. The
            ' resulting Date is turned into a string for Text using the current culture.
            frmHolidays.lblNatHolDate(0).Text = System.DateTime.FromOADate(subcurform.F1Book1.CtlText)
        Else
            ' An empty string marks an unusable national holiday date. The two Islamic rows
            ' further down use a visible placeholder instead.
            frmHolidays.lblNatHolDate(0).Text = ""
        End If


        ' The selection has to move before every read, because CtlText and Entry both read
        ' whichever cell is currently selected. Reading before this line would return the START
        ' cell of the same row again.
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("N1TEXT")
        ' The holiday name is copied from the cell's Entry into a label without any test, so
        ' whatever the cell holds is shown as it stands.
        frmHolidays.lblNatHolName(0).Text = subcurform.F1Book1.Entry


        ' The INCLUDE cell of each row drives a checkbox rather than a label.
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("N1INCLUDE")
        ' Entry is converted implicitly to the CheckState enumeration: 0 unchecks the box, 1
        ' checks it and 2 shows the indeterminate state. A blank or non-numeric entry cannot be
        ' converted, so the statement is skipped and the box keeps its prior state.
        frmHolidays.chkNatHolInclude(0).CheckState = subcurform.F1Book1.Entry


        ' Row N2 repeats the N1 pattern exactly: START goes to lblNatHolDate(1), TEXT to
        ' lblNatHolName(1) and INCLUDE to chkNatHolInclude(1). Rows N3 to N14 follow the same
        ' three steps, always with the control index one below the row number.
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("N2START")
        If (IsDate(subcurform.F1Book1.CtlText) Or IsNumeric(subcurform.F1Book1.CtlText)) Then
            frmHolidays.lblNatHolDate(1).Text = System.DateTime.FromOADate(subcurform.F1Book1.CtlText)
        Else
            frmHolidays.lblNatHolDate(1).Text = ""
        End If

        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("N2TEXT")
        frmHolidays.lblNatHolName(1).Text = subcurform.F1Book1.Entry


        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("N2INCLUDE")
        frmHolidays.chkNatHolInclude(1).CheckState = subcurform.F1Book1.Entry


        ' Row N3 fills index 2 of the three national arrays.
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("N3START")
        If (IsDate(subcurform.F1Book1.CtlText) Or IsNumeric(subcurform.F1Book1.CtlText)) Then
            frmHolidays.lblNatHolDate(2).Text = System.DateTime.FromOADate(subcurform.F1Book1.CtlText)
        Else
            frmHolidays.lblNatHolDate(2).Text = ""
        End If

        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("N3TEXT")
        frmHolidays.lblNatHolName(2).Text = subcurform.F1Book1.Entry

        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("N3INCLUDE")
        frmHolidays.chkNatHolInclude(2).CheckState = subcurform.F1Book1.Entry


        ' Row N4 fills index 3. Every date in this group passes the same IsDate-or-IsNumeric test
        ' before FromOADate, with an empty label as the fallback.
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("N4START")
        If (IsDate(subcurform.F1Book1.CtlText) Or IsNumeric(subcurform.F1Book1.CtlText)) Then
            frmHolidays.lblNatHolDate(3).Text = System.DateTime.FromOADate(subcurform.F1Book1.CtlText)
        Else
            frmHolidays.lblNatHolDate(3).Text = ""
        End If

        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("N4TEXT")
        frmHolidays.lblNatHolName(3).Text = subcurform.F1Book1.Entry

        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("N4INCLUDE")
        frmHolidays.chkNatHolInclude(3).CheckState = subcurform.F1Book1.Entry


        ' Row N5 fills index 4. Adding a row means adding its three names to the book and an
        ' element to each of the three control arrays; otherwise the new writes raise and are
        ' silently skipped.
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("N5START")
        If (IsDate(subcurform.F1Book1.CtlText) Or IsNumeric(subcurform.F1Book1.CtlText)) Then
            frmHolidays.lblNatHolDate(4).Text = System.DateTime.FromOADate(subcurform.F1Book1.CtlText)
        Else
            frmHolidays.lblNatHolDate(4).Text = ""
        End If
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("N5TEXT")
        frmHolidays.lblNatHolName(4).Text = subcurform.F1Book1.Entry

        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("N5INCLUDE")
        frmHolidays.chkNatHolInclude(4).CheckState = subcurform.F1Book1.Entry


        ' Row N6 fills index 5.
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("N6START")
        If (IsDate(subcurform.F1Book1.CtlText) Or IsNumeric(subcurform.F1Book1.CtlText)) Then
            frmHolidays.lblNatHolDate(5).Text = System.DateTime.FromOADate(subcurform.F1Book1.CtlText)
        Else
            frmHolidays.lblNatHolDate(5).Text = ""
        End If
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("N6TEXT")
        frmHolidays.lblNatHolName(5).Text = subcurform.F1Book1.Entry


        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("N6INCLUDE")
        frmHolidays.chkNatHolInclude(5).CheckState = subcurform.F1Book1.Entry


        ' Row N7 fills index 6.
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("N7START")
        If (IsDate(subcurform.F1Book1.CtlText) Or IsNumeric(subcurform.F1Book1.CtlText)) Then
            frmHolidays.lblNatHolDate(6).Text = System.DateTime.FromOADate(subcurform.F1Book1.CtlText)
        Else
            frmHolidays.lblNatHolDate(6).Text = ""
        End If
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("N7TEXT")
        frmHolidays.lblNatHolName(6).Text = subcurform.F1Book1.Entry


        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("N7INCLUDE")
        frmHolidays.chkNatHolInclude(6).CheckState = subcurform.F1Book1.Entry


        ' Row N8 fills index 7. Its TEXT and INCLUDE reads sit with no blank line between them,
        ' but the sequence is unchanged.
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("N8START")
        If (IsDate(subcurform.F1Book1.CtlText) Or IsNumeric(subcurform.F1Book1.CtlText)) Then
            frmHolidays.lblNatHolDate(7).Text = System.DateTime.FromOADate(subcurform.F1Book1.CtlText)
        Else
            frmHolidays.lblNatHolDate(7).Text = ""
        End If
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("N8TEXT")
        frmHolidays.lblNatHolName(7).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("N8INCLUDE")
        frmHolidays.chkNatHolInclude(7).CheckState = subcurform.F1Book1.Entry


        ' Row N9 fills index 8.
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("N9START")
        If (IsDate(subcurform.F1Book1.CtlText) Or IsNumeric(subcurform.F1Book1.CtlText)) Then
            frmHolidays.lblNatHolDate(8).Text = System.DateTime.FromOADate(subcurform.F1Book1.CtlText)
        Else
            frmHolidays.lblNatHolDate(8).Text = ""
        End If
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("N9TEXT")
        frmHolidays.lblNatHolName(8).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("N9INCLUDE")
        frmHolidays.chkNatHolInclude(8).CheckState = subcurform.F1Book1.Entry


        ' From N10 the row number has two digits, but the mapping is still row minus one, so
        ' N10START lands in lblNatHolDate(9).
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("N10START")
        If (IsDate(subcurform.F1Book1.CtlText) Or IsNumeric(subcurform.F1Book1.CtlText)) Then
            frmHolidays.lblNatHolDate(9).Text = System.DateTime.FromOADate(subcurform.F1Book1.CtlText)
        Else
            frmHolidays.lblNatHolDate(9).Text = ""
        End If
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("N10TEXT")
        frmHolidays.lblNatHolName(9).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("N10INCLUDE")
        frmHolidays.chkNatHolInclude(9).CheckState = subcurform.F1Book1.Entry


        ' Row N11 fills index 10.
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("N11START")
        If (IsDate(subcurform.F1Book1.CtlText) Or IsNumeric(subcurform.F1Book1.CtlText)) Then
            frmHolidays.lblNatHolDate(10).Text = System.DateTime.FromOADate(subcurform.F1Book1.CtlText)
        Else
            frmHolidays.lblNatHolDate(10).Text = ""
        End If
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("N11TEXT")
        frmHolidays.lblNatHolName(10).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("N11INCLUDE")
        frmHolidays.chkNatHolInclude(10).CheckState = subcurform.F1Book1.Entry


        ' Row N12 fills index 11.
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("N12START")
        If (IsDate(subcurform.F1Book1.CtlText) Or IsNumeric(subcurform.F1Book1.CtlText)) Then
            frmHolidays.lblNatHolDate(11).Text = System.DateTime.FromOADate(subcurform.F1Book1.CtlText)
        Else
            frmHolidays.lblNatHolDate(11).Text = ""
        End If
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("N12TEXT")
        frmHolidays.lblNatHolName(11).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("N12INCLUDE")
        frmHolidays.chkNatHolInclude(11).CheckState = subcurform.F1Book1.Entry

        ' Row N13 fills index 12.
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("N13START")
        If (IsDate(subcurform.F1Book1.CtlText) Or IsNumeric(subcurform.F1Book1.CtlText)) Then
            frmHolidays.lblNatHolDate(12).Text = System.DateTime.FromOADate(subcurform.F1Book1.CtlText)
        Else
            frmHolidays.lblNatHolDate(12).Text = ""
        End If
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("N13TEXT")
        frmHolidays.lblNatHolName(12).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("N13INCLUDE")
        frmHolidays.chkNatHolInclude(12).CheckState = subcurform.F1Book1.Entry

        ' N14 is the last national row and fills index 13. Each of lblNatHolDate, lblNatHolName
        ' and chkNatHolInclude therefore needs at least 14 elements for every national row to
        ' appear.
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("N14START")
        If (IsDate(subcurform.F1Book1.CtlText) Or IsNumeric(subcurform.F1Book1.CtlText)) Then
            frmHolidays.lblNatHolDate(13).Text = System.DateTime.FromOADate(subcurform.F1Book1.CtlText)
        Else
            frmHolidays.lblNatHolDate(13).Text = ""
        End If
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("N14TEXT")
        frmHolidays.lblNatHolName(13).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("N14INCLUDE")
        frmHolidays.chkNatHolInclude(13).CheckState = subcurform.F1Book1.Entry

        'Xmas Holiday
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("CH1START")
        ' The Christian group uses the same START, TEXT and INCLUDE triple and the same date test,
        ' but writes to the lblRelChri and chkRelChri arrays. Only indices 0 and 1 are filled.
        If (IsDate(subcurform.F1Book1.CtlText) Or IsNumeric(subcurform.F1Book1.CtlText)) Then
            frmHolidays.lblRelChriHolDate(0).Text = System.DateTime.FromOADate(subcurform.F1Book1.CtlText)
        Else
            frmHolidays.lblRelChriHolDate(0).Text = ""
        End If
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("CH1TEXT")
        frmHolidays.lblRelChriHolName(0).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("CH1INCLUDE")
        frmHolidays.chkRelChriInclude(0).CheckState = subcurform.F1Book1.Entry

        'New year
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("CH2START")
        ' CH2 is the second and last Christian row and fills index 1.
        If (IsDate(subcurform.F1Book1.CtlText) Or IsNumeric(subcurform.F1Book1.CtlText)) Then
            frmHolidays.lblRelChriHolDate(1).Text = System.DateTime.FromOADate(subcurform.F1Book1.CtlText)
        Else
            frmHolidays.lblRelChriHolDate(1).Text = ""
        End If
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("CH2TEXT")
        frmHolidays.lblRelChriHolName(1).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("CH2INCLUDE")
        frmHolidays.chkRelChriInclude(1).CheckState = subcurform.F1Book1.Entry

        'For Jewish
        'Shemini Aztret
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("J1START")
        ' Jewish rows J1 to J8 fill indices 0 to 7 of the lblRelJew and chkRelJew arrays. Their
        ' order on the form follows the number in the cell name, not the text each name cell
        ' holds.
        If (IsDate(subcurform.F1Book1.CtlText) Or IsNumeric(subcurform.F1Book1.CtlText)) Then
            frmHolidays.lblRelJewHolDate(0).Text = System.DateTime.FromOADate(subcurform.F1Book1.CtlText)
        Else
            frmHolidays.lblRelJewHolDate(0).Text = ""
        End If
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("J1TEXT")
        frmHolidays.lblRelJewHolName(0).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("J1INCLUDE")
        frmHolidays.chkRelJewInclude(0).CheckState = subcurform.F1Book1.Entry
        'simchat tora
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("J2START")
        ' Row J2 fills index 1. The label shown beside it comes from the J2TEXT cell, not from the
        ' comment above.
        If (IsDate(subcurform.F1Book1.CtlText) Or IsNumeric(subcurform.F1Book1.CtlText)) Then
            frmHolidays.lblRelJewHolDate(1).Text = System.DateTime.FromOADate(subcurform.F1Book1.CtlText)
        Else
            frmHolidays.lblRelJewHolDate(1).Text = ""
        End If
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("J2TEXT")
        frmHolidays.lblRelJewHolName(1).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("J2INCLUDE")
        frmHolidays.chkRelJewInclude(1).CheckState = subcurform.F1Book1.Entry


        'Rosh Hashana 1
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("J3START")
        ' Row J3 fills index 2.
        If (IsDate(subcurform.F1Book1.CtlText) Or IsNumeric(subcurform.F1Book1.CtlText)) Then
            frmHolidays.lblRelJewHolDate(2).Text = System.DateTime.FromOADate(subcurform.F1Book1.CtlText)
        Else
            frmHolidays.lblRelJewHolDate(2).Text = ""
        End If
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("J3TEXT")
        frmHolidays.lblRelJewHolName(2).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("J3INCLUDE")
        frmHolidays.chkRelJewInclude(2).CheckState = subcurform.F1Book1.Entry


        'Yom kippur
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("J4START")
        ' Row J4 fills index 3.
        If (IsDate(subcurform.F1Book1.CtlText) Or IsNumeric(subcurform.F1Book1.CtlText)) Then
            frmHolidays.lblRelJewHolDate(3).Text = System.DateTime.FromOADate(subcurform.F1Book1.CtlText)
        Else
            frmHolidays.lblRelJewHolDate(3).Text = ""
        End If
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("J4TEXT")
        frmHolidays.lblRelJewHolName(3).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("J4INCLUDE")
        frmHolidays.chkRelJewInclude(3).CheckState = subcurform.F1Book1.Entry

        'Chol HAmoed Succot 1
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("J5START")
        ' Row J5 fills index 4.
        If (IsDate(subcurform.F1Book1.CtlText) Or IsNumeric(subcurform.F1Book1.CtlText)) Then
            frmHolidays.lblRelJewHolDate(4).Text = System.DateTime.FromOADate(subcurform.F1Book1.CtlText)
        Else
            frmHolidays.lblRelJewHolDate(4).Text = ""
        End If
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("J5TEXT")
        frmHolidays.lblRelJewHolName(4).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("J5INCLUDE")
        frmHolidays.chkRelJewInclude(4).CheckState = subcurform.F1Book1.Entry

        'Pesach 1
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("J6START")
        ' Row J6 fills index 5.
        If (IsDate(subcurform.F1Book1.CtlText) Or IsNumeric(subcurform.F1Book1.CtlText)) Then
            frmHolidays.lblRelJewHolDate(5).Text = System.DateTime.FromOADate(subcurform.F1Book1.CtlText)
        Else
            frmHolidays.lblRelJewHolDate(5).Text = ""
        End If
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("J6TEXT")
        frmHolidays.lblRelJewHolName(5).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("J6INCLUDE")
        frmHolidays.chkRelJewInclude(5).CheckState = subcurform.F1Book1.Entry

        'Pesach 7
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("J7START")
        ' Row J7 fills index 6.
        If (IsDate(subcurform.F1Book1.CtlText) Or IsNumeric(subcurform.F1Book1.CtlText)) Then
            frmHolidays.lblRelJewHolDate(6).Text = System.DateTime.FromOADate(subcurform.F1Book1.CtlText)
        Else
            frmHolidays.lblRelJewHolDate(6).Text = ""
        End If
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("J7TEXT")
        frmHolidays.lblRelJewHolName(6).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("J7INCLUDE")
        frmHolidays.chkRelJewInclude(6).CheckState = subcurform.F1Book1.Entry


        'Simchat Tora
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("J8START")
        ' J8 is the last Jewish row and fills index 7.
        If (IsDate(subcurform.F1Book1.CtlText) Or IsNumeric(subcurform.F1Book1.CtlText)) Then
            frmHolidays.lblRelJewHolDate(7).Text = System.DateTime.FromOADate(subcurform.F1Book1.CtlText)
        Else
            frmHolidays.lblRelJewHolDate(7).Text = ""
        End If
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("J8TEXT")
        frmHolidays.lblRelJewHolName(7).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("J8INCLUDE")
        frmHolidays.chkRelJewInclude(7).CheckState = subcurform.F1Book1.Entry

        'for Muslims
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("I1START")
        ' The Islamic rows I1 and I2 use the same date test, but a failed test writes a fixed
        ' placeholder rather than an empty string. The user therefore sees an explicit marker when
        ' the cell holds no usable date.
        If (IsDate(subcurform.F1Book1.CtlText) Or IsNumeric(subcurform.F1Book1.CtlText)) Then
            frmHolidays.lblRelIslaHolDate(0).Text = System.DateTime.FromOADate(subcurform.F1Book1.CtlText)
        Else
            ' The placeholder appears when the cell text is neither a date nor a number, which
            ' includes a blank cell.
            frmHolidays.lblRelIslaHolDate(0).Text = "Not Available"
        End If
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("I1TEXT")
        frmHolidays.lblRelIslaHolName(0).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("I1INCLUDE")
        frmHolidays.chkRelIslaInclude(0).CheckState = subcurform.F1Book1.Entry

        'Ramadan
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("I2START")
        ' Row I2 fills index 1 of the Islamic arrays.
        If (IsDate(subcurform.F1Book1.CtlText) Or IsNumeric(subcurform.F1Book1.CtlText)) Then
            frmHolidays.lblRelIslaHolDate(1).Text = System.DateTime.FromOADate(subcurform.F1Book1.CtlText)
        Else
            ' The same placeholder fallback applies to the second Islamic row.
            frmHolidays.lblRelIslaHolDate(1).Text = "Not Available"
        End If
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("I2TEXT")
        frmHolidays.lblRelIslaHolName(1).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("I2INCLUDE")
        frmHolidays.chkRelIslaInclude(1).CheckState = subcurform.F1Book1.Entry


        'Done reading Related Religius Holidays

        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("F1TEXT")
        ' Family rows F1 to F8 read TEXT before START, the reverse of the groups above. The order
        ' of the reads within a row does not matter, because each read selects its own cell first.
        ' The name goes into an editable text box instead of a label.
        frmHolidays.txtFamHolName(0).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("F1START")
        ' The start date comes from Entry through CDate, with no IsDate check first. A blank or
        ' non-date cell makes CDate raise, and the statement is skipped. The field then keeps
        ' whatever it showed before, unlike the label rows, which are cleared. A valid Date is
        ' turned back into text for the control using the current culture.
        frmHolidays.gtFamStartDate(0).Text = CDate(subcurform.F1Book1.Entry)
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("F1INCLUDE")
        ' The same CheckState conversion as the other groups: 0, 1 or 2 map to unchecked, checked
        ' or indeterminate.
        frmHolidays.chkFamInclude(0).CheckState = subcurform.F1Book1.Entry

        ' Row F2 fills index 1. Family rows hold only a name, a start date and an include flag,
        ' with no end date.
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("F2TEXT")
        frmHolidays.txtFamHolName(1).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("F2START")
        frmHolidays.gtFamStartDate(1).Text = CDate(subcurform.F1Book1.Entry)
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("F2INCLUDE")
        frmHolidays.chkFamInclude(1).CheckState = subcurform.F1Book1.Entry

        ' Row F3 fills index 2.
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("F3TEXT")
        frmHolidays.txtFamHolName(2).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("F3START")
        frmHolidays.gtFamStartDate(2).Text = CDate(subcurform.F1Book1.Entry)
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("F3INCLUDE")
        frmHolidays.chkFamInclude(2).CheckState = subcurform.F1Book1.Entry

        ' Row F4 fills index 3.
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("F4TEXT")
        frmHolidays.txtFamHolName(3).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("F4START")
        frmHolidays.gtFamStartDate(3).Text = CDate(subcurform.F1Book1.Entry)
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("F4INCLUDE")
        frmHolidays.chkFamInclude(3).CheckState = subcurform.F1Book1.Entry

        ' Row F5 fills index 4.
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("F5TEXT")
        frmHolidays.txtFamHolName(4).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("F5START")
        frmHolidays.gtFamStartDate(4).Text = CDate(subcurform.F1Book1.Entry)
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("F5INCLUDE")
        frmHolidays.chkFamInclude(4).CheckState = subcurform.F1Book1.Entry

        ' Row F6 fills index 5.
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("F6TEXT")
        frmHolidays.txtFamHolName(5).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("F6START")
        frmHolidays.gtFamStartDate(5).Text = CDate(subcurform.F1Book1.Entry)
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("F6INCLUDE")
        frmHolidays.chkFamInclude(5).CheckState = subcurform.F1Book1.Entry

        ' Row F7 fills index 6.
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("F7TEXT")
        frmHolidays.txtFamHolName(6).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("F7START")
        frmHolidays.gtFamStartDate(6).Text = CDate(subcurform.F1Book1.Entry)
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("F7INCLUDE")
        frmHolidays.chkFamInclude(6).CheckState = subcurform.F1Book1.Entry

        ' F8 is the last family row and fills index 7.
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("F8TEXT")
        frmHolidays.txtFamHolName(7).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("F8START")
        frmHolidays.gtFamStartDate(7).Text = CDate(subcurform.F1Book1.Entry)
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("F8INCLUDE")
        frmHolidays.chkFamInclude(7).CheckState = subcurform.F1Book1.Entry


        'Now Read User Defined holidays
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("U1TEXT")
        ' User-defined rows U1 to U12 add an END cell, so each row takes four selections and four
        ' reads. The name goes into an editable text box.
        frmHolidays.txtUDHolName(0).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("U1START")
        ' The start date uses the same unguarded CDate conversion as the family rows: an
        ' unconvertible cell leaves the field unchanged.
        frmHolidays.gtUDStartDate(0).Text = CDate(subcurform.F1Book1.Entry)
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("U1END")
        ' The end date is converted separately. Nothing here compares it with the start date, so
        ' the form shows both exactly as the book holds them.
        frmHolidays.gtUDEndDate(0).Text = CDate(subcurform.F1Book1.Entry)
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("U1INCLUDE")
        ' The user-defined include flag uses the same implicit CheckState conversion.
        frmHolidays.chkUDInclude(0).CheckState = subcurform.F1Book1.Entry


        ' Row U2 fills index 1 of the four user-defined arrays.
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("U2TEXT")
        frmHolidays.txtUDHolName(1).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("U2START")
        frmHolidays.gtUDStartDate(1).Text = CDate(subcurform.F1Book1.Entry)
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("U2END")
        frmHolidays.gtUDEndDate(1).Text = CDate(subcurform.F1Book1.Entry)
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("U2INCLUDE")
        frmHolidays.chkUDInclude(1).CheckState = subcurform.F1Book1.Entry

        ' Row U3 fills index 2.
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("U3TEXT")
        frmHolidays.txtUDHolName(2).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("U3START")
        frmHolidays.gtUDStartDate(2).Text = CDate(subcurform.F1Book1.Entry)
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("U3END")
        frmHolidays.gtUDEndDate(2).Text = CDate(subcurform.F1Book1.Entry)
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("U3INCLUDE")
        frmHolidays.chkUDInclude(2).CheckState = subcurform.F1Book1.Entry

        ' Row U4 fills index 3.
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("U4TEXT")
        frmHolidays.txtUDHolName(3).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("U4START")
        frmHolidays.gtUDStartDate(3).Text = CDate(subcurform.F1Book1.Entry)
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("U4END")
        frmHolidays.gtUDEndDate(3).Text = CDate(subcurform.F1Book1.Entry)
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("U4INCLUDE")
        frmHolidays.chkUDInclude(3).CheckState = subcurform.F1Book1.Entry

        ' Row U5 fills index 4.
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("U5TEXT")
        frmHolidays.txtUDHolName(4).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("U5START")
        frmHolidays.gtUDStartDate(4).Text = CDate(subcurform.F1Book1.Entry)
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("U5END")
        frmHolidays.gtUDEndDate(4).Text = CDate(subcurform.F1Book1.Entry)
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("U5INCLUDE")
        frmHolidays.chkUDInclude(4).CheckState = subcurform.F1Book1.Entry

        ' Row U6 fills index 5.
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("U6TEXT")
        frmHolidays.txtUDHolName(5).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("U6START")
        frmHolidays.gtUDStartDate(5).Text = CDate(subcurform.F1Book1.Entry)
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("U6END")
        frmHolidays.gtUDEndDate(5).Text = CDate(subcurform.F1Book1.Entry)
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("U6INCLUDE")
        frmHolidays.chkUDInclude(5).CheckState = subcurform.F1Book1.Entry

        ' Row U7 fills index 6.
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("U7TEXT")
        frmHolidays.txtUDHolName(6).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("U7START")
        frmHolidays.gtUDStartDate(6).Text = CDate(subcurform.F1Book1.Entry)
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("U7END")
        frmHolidays.gtUDEndDate(6).Text = CDate(subcurform.F1Book1.Entry)
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("U7INCLUDE")
        frmHolidays.chkUDInclude(6).CheckState = subcurform.F1Book1.Entry

        ' Row U8 fills index 7.
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("U8TEXT")
        frmHolidays.txtUDHolName(7).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("U8START")
        frmHolidays.gtUDStartDate(7).Text = CDate(subcurform.F1Book1.Entry)
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("U8END")
        frmHolidays.gtUDEndDate(7).Text = CDate(subcurform.F1Book1.Entry)
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("U8INCLUDE")
        frmHolidays.chkUDInclude(7).CheckState = subcurform.F1Book1.Entry


        ' Row U9 fills index 8.
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("U9TEXT")
        frmHolidays.txtUDHolName(8).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("U9START")
        frmHolidays.gtUDStartDate(8).Text = CDate(subcurform.F1Book1.Entry)
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("U9END")
        frmHolidays.gtUDEndDate(8).Text = CDate(subcurform.F1Book1.Entry)
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("U9INCLUDE")
        frmHolidays.chkUDInclude(8).CheckState = subcurform.F1Book1.Entry


        ' From U10 the name has two digits, but the index is still row minus one, so U10START
        ' lands in gtUDStartDate(9).
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("U10TEXT")
        frmHolidays.txtUDHolName(9).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("U10START")
        frmHolidays.gtUDStartDate(9).Text = CDate(subcurform.F1Book1.Entry)
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("U10END")
        frmHolidays.gtUDEndDate(9).Text = CDate(subcurform.F1Book1.Entry)
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("U10INCLUDE")
        frmHolidays.chkUDInclude(9).CheckState = subcurform.F1Book1.Entry


        ' Row U11 fills index 10.
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("U11TEXT")
        frmHolidays.txtUDHolName(10).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("U11START")
        frmHolidays.gtUDStartDate(10).Text = CDate(subcurform.F1Book1.Entry)
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("U11END")
        frmHolidays.gtUDEndDate(10).Text = CDate(subcurform.F1Book1.Entry)
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("U11INCLUDE")
        frmHolidays.chkUDInclude(10).CheckState = subcurform.F1Book1.Entry


        ' U12 is the last user-defined row and fills index 11, so each user-defined control array
        ' needs at least 12 elements.
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("U12TEXT")
        frmHolidays.txtUDHolName(11).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("U12START")
        frmHolidays.gtUDStartDate(11).Text = CDate(subcurform.F1Book1.Entry)
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("U12END")
        frmHolidays.gtUDEndDate(11).Text = CDate(subcurform.F1Book1.Entry)
        subcurform.F1Book1.Selection = subcurform.F1Book1.get_DefinedName("U12INCLUDE")
        ' This is the last read. After it, the saved index is written back to F1Book1.Sheet, so
        ' any new rows must be added above that restore, or their selections could leave another
        ' sheet active.
        frmHolidays.chkUDInclude(11).CheckState = subcurform.F1Book1.Entry

        'SET BACK TO CURRENT PT SHEET
        subcurform.F1Book1.Sheet = TMPCURSHEET

    End Sub
	
End Module

Option Strict Off
Option Explicit On

Partial Module modHolidays
    ''' <summary>
    ''' Fills the holidays form from named cells of subcurform.F1Book1. Each row uses a prefix, a
    ''' number and a suffix: START, TEXT and INCLUDE, plus END for user-defined rows. The control
    ''' index is that number minus one, so N7START goes to lblNatHolDate.Item(6) and U12END to
    ''' gtUDEndDate(11). The row counts are fixed: 14 national, 2 Christian, 8 Jewish, 2 Islamic, 8
    ''' family and 12 user-defined. Adding a row needs both the defined names in the workbook and
    ''' the matching control index on the form.
    ''' </summary>
    Public Sub GetHolidaysFromF1bookandPopulateForm(ByRef subcurform As frmHrlyAnnual)
        'Get Holidays from F1 sheets and populate in frmHolidays
        Dim d As Integer
        ' The active sheet index is saved before any named cell is selected and written back at
        ' the very end. An Exit Sub added anywhere in between would skip that restore.
        d = subcurform.F1Book1.Sheet
        ' Every failing statement below is skipped and the next one runs, so one bad cell or
        ' missing name never stops the rest of the form from filling. A skipped assignment leaves
        ' the target control with whatever it showed before. A skipped Selection change leaves the
        ' earlier cell selected, so the read after it takes that earlier cell's content.
        On Error Resume Next
        'national holidays
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("N1START")
        ' A date is shown only when the cell text passes IsDate or IsNumeric. Anything else,
        ' including an empty cell, blanks the label. Text that passes either test but still fails
        ' in CDate raises an error that is skipped, so the label stays unchanged rather than
        ' blank.
        If IsDate(subcurform.F1Book1.CtlText) Or IsNumeric(subcurform.F1Book1.CtlText) Then
            ' With Option Strict Off, the Date is turned back into a string in the current
            ' culture's date format. The label therefore shows the converted date, not the cell's
            ' raw text, and a date with no time part shows as the date alone.
            frmHolidays.lblNatHolDate.Item(0).Text = CDate(subcurform.F1Book1.CtlText)
        Else
            ' Clearing the label matters when the form is filled more than once. A start cell that
            ' is now empty or holds plain text removes the date shown by an earlier fill, so only
            ' a failed CDate call can leave an older date on screen.
            frmHolidays.lblNatHolDate.Item(0).Text = ""
        End If
        ' The fallback rule in practice: if the workbook has no name N1TEXT, the selection stays
        ' on the N1START cell. The national name label at index 0 then receives that date cell's
        ' Entry instead of a holiday name.
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("N1TEXT")
        ' Name cells are copied from Entry without conversion, so an empty cell clears the label.
        frmHolidays.lblNatHolName.Item(0).Text = subcurform.F1Book1.Entry
        ' If N1INCLUDE cannot be selected, Entry still comes from the N1TEXT cell. A holiday name
        ' made of letters fails the integer conversion and the box keeps its state. A name cell
        ' holding just "1" would tick the box instead.
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("N1INCLUDE")
        ' Entry is text, so CType goes through an integer conversion: 0 gives Unchecked, 1 Checked
        ' and 2 Indeterminate. Text that is not a number fails to convert, and this includes an
        ' empty cell. A number outside 0 to 2 is not a valid CheckState and the check box rejects
        ' it. In both cases the error is skipped and the box keeps its previous state.
        frmHolidays.chkNatHolInclude.Item(0).CheckState = CType(subcurform.F1Book1.Entry, System.Windows.Forms.CheckState)

        ' Row N2 repeats the three reads of N1, with every index lowered by one from the row
        ' number. N2 therefore lands on Item(1) of lblNatHolDate, lblNatHolName and
        ' chkNatHolInclude.
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("N2START")
        ' VB's Or does not short-circuit, so IsDate and IsNumeric both run on every row, even when
        ' the first test has already passed. The branch taken is the same as if only the passing
        ' test had run.
        If IsDate(subcurform.F1Book1.CtlText) Or IsNumeric(subcurform.F1Book1.CtlText) Then
            ' CDate reads CtlText again after the two tests. Nothing between the tests and this
            ' read changes the selection, so all three reads see the same N2START cell.
            frmHolidays.lblNatHolDate.Item(1).Text = CDate(subcurform.F1Book1.CtlText)
        Else
            frmHolidays.lblNatHolDate.Item(1).Text = ""
        End If
        ' The national rows always read names through Entry and test dates through CtlText. Each
        ' property is read only after its own named cell has been selected.
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("N2TEXT")
        frmHolidays.lblNatHolName.Item(1).Text = subcurform.F1Book1.Entry
        ' As with N1, a failed selection of N2INCLUDE leaves the N2TEXT cell selected. The check
        ' box state is then built from the holiday name text.
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("N2INCLUDE")
        frmHolidays.chkNatHolInclude.Item(1).CheckState = CType(subcurform.F1Book1.Entry, System.Windows.Forms.CheckState)

        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("N3START")
        If IsDate(subcurform.F1Book1.CtlText) Or IsNumeric(subcurform.F1Book1.CtlText) Then
            frmHolidays.lblNatHolDate.Item(2).Text = CDate(subcurform.F1Book1.CtlText)
        Else
            frmHolidays.lblNatHolDate.Item(2).Text = ""
        End If
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("N3TEXT")
        frmHolidays.lblNatHolName.Item(2).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("N3INCLUDE")
        frmHolidays.chkNatHolInclude.Item(2).CheckState = CType(subcurform.F1Book1.Entry, System.Windows.Forms.CheckState)

        ' Rows N3 to N14 are laid out exactly like N1 and N2. A change to the date, name or
        ' include rule has to be made in each copy, or the rows will behave differently from one
        ' another.
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("N4START")
        If IsDate(subcurform.F1Book1.CtlText) Or IsNumeric(subcurform.F1Book1.CtlText) Then
            frmHolidays.lblNatHolDate.Item(3).Text = CDate(subcurform.F1Book1.CtlText)
        Else
            frmHolidays.lblNatHolDate.Item(3).Text = ""
        End If
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("N4TEXT")
        frmHolidays.lblNatHolName.Item(3).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("N4INCLUDE")
        frmHolidays.chkNatHolInclude.Item(3).CheckState = CType(subcurform.F1Book1.Entry, System.Windows.Forms.CheckState)

        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("N5START")
        If IsDate(subcurform.F1Book1.CtlText) Or IsNumeric(subcurform.F1Book1.CtlText) Then
            frmHolidays.lblNatHolDate.Item(4).Text = CDate(subcurform.F1Book1.CtlText)
        Else
            frmHolidays.lblNatHolDate.Item(4).Text = ""
        End If
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("N5TEXT")
        frmHolidays.lblNatHolName.Item(4).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("N5INCLUDE")
        frmHolidays.chkNatHolInclude.Item(4).CheckState = CType(subcurform.F1Book1.Entry, System.Windows.Forms.CheckState)

        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("N6START")
        If IsDate(subcurform.F1Book1.CtlText) Or IsNumeric(subcurform.F1Book1.CtlText) Then
            frmHolidays.lblNatHolDate.Item(5).Text = CDate(subcurform.F1Book1.CtlText)
        Else
            frmHolidays.lblNatHolDate.Item(5).Text = ""
        End If
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("N6TEXT")
        frmHolidays.lblNatHolName.Item(5).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("N6INCLUDE")
        frmHolidays.chkNatHolInclude.Item(5).CheckState = CType(subcurform.F1Book1.Entry, System.Windows.Forms.CheckState)

        ' N7 is the worked case from the method summary: N7START, N7TEXT and N7INCLUDE all map to
        ' index 6.
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("N7START")
        If IsDate(subcurform.F1Book1.CtlText) Or IsNumeric(subcurform.F1Book1.CtlText) Then
            frmHolidays.lblNatHolDate.Item(6).Text = CDate(subcurform.F1Book1.CtlText)
        Else
            frmHolidays.lblNatHolDate.Item(6).Text = ""
        End If
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("N7TEXT")
        frmHolidays.lblNatHolName.Item(6).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("N7INCLUDE")
        frmHolidays.chkNatHolInclude.Item(6).CheckState = CType(subcurform.F1Book1.Entry, System.Windows.Forms.CheckState)

        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("N8START")
        If IsDate(subcurform.F1Book1.CtlText) Or IsNumeric(subcurform.F1Book1.CtlText) Then
            frmHolidays.lblNatHolDate.Item(7).Text = CDate(subcurform.F1Book1.CtlText)
        Else
            frmHolidays.lblNatHolDate.Item(7).Text = ""
        End If
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("N8TEXT")
        frmHolidays.lblNatHolName.Item(7).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("N8INCLUDE")
        frmHolidays.chkNatHolInclude.Item(7).CheckState = CType(subcurform.F1Book1.Entry, System.Windows.Forms.CheckState)

        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("N9START")
        If IsDate(subcurform.F1Book1.CtlText) Or IsNumeric(subcurform.F1Book1.CtlText) Then
            frmHolidays.lblNatHolDate.Item(8).Text = CDate(subcurform.F1Book1.CtlText)
        Else
            frmHolidays.lblNatHolDate.Item(8).Text = ""
        End If
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("N9TEXT")
        frmHolidays.lblNatHolName.Item(8).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("N9INCLUDE")
        frmHolidays.chkNatHolInclude.Item(8).CheckState = CType(subcurform.F1Book1.Entry, System.Windows.Forms.CheckState)

        ' N10START is a name of its own and is not built from N1 with a trailing digit. The number
        ' ten, minus one, gives index 9 for all three national collections.
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("N10START")
        If IsDate(subcurform.F1Book1.CtlText) Or IsNumeric(subcurform.F1Book1.CtlText) Then
            frmHolidays.lblNatHolDate.Item(9).Text = CDate(subcurform.F1Book1.CtlText)
        Else
            frmHolidays.lblNatHolDate.Item(9).Text = ""
        End If
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("N10TEXT")
        frmHolidays.lblNatHolName.Item(9).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("N10INCLUDE")
        frmHolidays.chkNatHolInclude.Item(9).CheckState = CType(subcurform.F1Book1.Entry, System.Windows.Forms.CheckState)

        ' N11 maps to index 10. The three reads for this row are independent, so a failure in one
        ' of them does not stop the other two from filling index 10.
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("N11START")
        If IsDate(subcurform.F1Book1.CtlText) Or IsNumeric(subcurform.F1Book1.CtlText) Then
            frmHolidays.lblNatHolDate.Item(10).Text = CDate(subcurform.F1Book1.CtlText)
        Else
            frmHolidays.lblNatHolDate.Item(10).Text = ""
        End If
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("N11TEXT")
        frmHolidays.lblNatHolName.Item(10).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("N11INCLUDE")
        frmHolidays.chkNatHolInclude.Item(10).CheckState = CType(subcurform.F1Book1.Entry, System.Windows.Forms.CheckState)

        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("N12START")
        If IsDate(subcurform.F1Book1.CtlText) Or IsNumeric(subcurform.F1Book1.CtlText) Then
            frmHolidays.lblNatHolDate.Item(11).Text = CDate(subcurform.F1Book1.CtlText)
        Else
            frmHolidays.lblNatHolDate.Item(11).Text = ""
        End If
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("N12TEXT")
        frmHolidays.lblNatHolName.Item(11).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("N12INCLUDE")
        frmHolidays.chkNatHolInclude.Item(11).CheckState = CType(subcurform.F1Book1.Entry, System.Windows.Forms.CheckState)

        ' N13 maps to index 12 and keeps the national rule: an empty start blanks the label rather
        ' than leaving it.
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("N13START")
        If IsDate(subcurform.F1Book1.CtlText) Or IsNumeric(subcurform.F1Book1.CtlText) Then
            frmHolidays.lblNatHolDate.Item(12).Text = CDate(subcurform.F1Book1.CtlText)
        Else
            frmHolidays.lblNatHolDate.Item(12).Text = ""
        End If
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("N13TEXT")
        frmHolidays.lblNatHolName.Item(12).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("N13INCLUDE")
        frmHolidays.chkNatHolInclude.Item(12).CheckState = CType(subcurform.F1Book1.Entry, System.Windows.Forms.CheckState)

        ' N14 is the last national row, and its index 13 is the highest used. Each of the three
        ' national collections needs at least 14 entries. If one has fewer, this assignment raises
        ' an error, the error is skipped, and the row does not appear.
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("N14START")
        If IsDate(subcurform.F1Book1.CtlText) Or IsNumeric(subcurform.F1Book1.CtlText) Then
            frmHolidays.lblNatHolDate.Item(13).Text = CDate(subcurform.F1Book1.CtlText)
        Else
            frmHolidays.lblNatHolDate.Item(13).Text = ""
        End If
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("N14TEXT")
        frmHolidays.lblNatHolName.Item(13).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("N14INCLUDE")
        ' The selection is left on N14INCLUDE. If CH1START cannot be selected, the Christian date
        ' test reads that include cell. A value such as 1 passes IsNumeric, so the Christian label
        ' is not blanked: it is set by CDate or left as it was.
        frmHolidays.chkNatHolInclude.Item(13).CheckState = CType(subcurform.F1Book1.Entry, System.Windows.Forms.CheckState)

        'Religious Holidays
        'Christian
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("CH1START")
        ' Christian rows CH1 and CH2 map to indices 0 and 1 and follow the same date, name and
        ' include rules as the national rows.
        If IsDate(subcurform.F1Book1.CtlText) Or IsNumeric(subcurform.F1Book1.CtlText) Then
            ' Christian dates go to lblRelChriHolDate, which is a collection separate from
            ' lblNatHolDate. This is why the indices start again at 0 here.
            frmHolidays.lblRelChriHolDate.Item(0).Text = CDate(subcurform.F1Book1.CtlText)
        Else
            ' The Christian rows blank their label on non-date text, like the national rows and
            ' unlike the Islamic rows further down.
            frmHolidays.lblRelChriHolDate.Item(0).Text = ""
        End If
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("CH1TEXT")
        ' Christian names are copied from Entry into lblRelChriHolName with no conversion, so the
        ' cell text appears exactly as stored.
        frmHolidays.lblRelChriHolName.Item(0).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("CH1INCLUDE")
        ' The include state for CH1 goes to chkRelChriInclude(0). It is converted through an
        ' integer, with the same outcomes for 0, 1, 2 and for failed input as the national rows.
        frmHolidays.chkRelChriInclude.Item(0).CheckState = CType(subcurform.F1Book1.Entry, System.Windows.Forms.CheckState)

        ' CH2 is the second and last Christian row, so index 1 is the highest used in each of the
        ' three Christian collections.
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("CH2START")
        If IsDate(subcurform.F1Book1.CtlText) Or IsNumeric(subcurform.F1Book1.CtlText) Then
            frmHolidays.lblRelChriHolDate.Item(1).Text = CDate(subcurform.F1Book1.CtlText)
        Else
            frmHolidays.lblRelChriHolDate.Item(1).Text = ""
        End If
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("CH2TEXT")
        frmHolidays.lblRelChriHolName.Item(1).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("CH2INCLUDE")
        ' The selection stays on CH2INCLUDE when the Christian block ends. If J1START is missing,
        ' the first Jewish date test reads that include cell instead.
        frmHolidays.chkRelChriInclude.Item(1).CheckState = CType(subcurform.F1Book1.Entry, System.Windows.Forms.CheckState)

        'Jewish
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("J1START")
        ' Jewish rows J1 to J8 map to indices 0 to 7. A start cell with no date or number blanks
        ' the label, as for the national rows.
        If IsDate(subcurform.F1Book1.CtlText) Or IsNumeric(subcurform.F1Book1.CtlText) Then
            ' Jewish dates fill lblRelJewHolDate from index 0. The tests and CDate read CtlText
            ' from the same J1START cell.
            frmHolidays.lblRelJewHolDate.Item(0).Text = CDate(subcurform.F1Book1.CtlText)
        Else
            frmHolidays.lblRelJewHolDate.Item(0).Text = ""
        End If
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("J1TEXT")
        ' A missing J1TEXT name fills the Jewish name label at index 0 with the J1START cell's
        ' Entry, that is, with date text.
        frmHolidays.lblRelJewHolName.Item(0).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("J1INCLUDE")
        ' The first Jewish include box, chkRelJewInclude(0), keeps its earlier state whenever the
        ' J1INCLUDE content is not an integer from 0 to 2.
        frmHolidays.chkRelJewInclude.Item(0).CheckState = CType(subcurform.F1Book1.Entry, System.Windows.Forms.CheckState)

        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("J2START")
        If IsDate(subcurform.F1Book1.CtlText) Or IsNumeric(subcurform.F1Book1.CtlText) Then
            frmHolidays.lblRelJewHolDate.Item(1).Text = CDate(subcurform.F1Book1.CtlText)
        Else
            frmHolidays.lblRelJewHolDate.Item(1).Text = ""
        End If
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("J2TEXT")
        frmHolidays.lblRelJewHolName.Item(1).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("J2INCLUDE")
        frmHolidays.chkRelJewInclude.Item(1).CheckState = CType(subcurform.F1Book1.Entry, System.Windows.Forms.CheckState)

        ' J3 maps to index 2. Each Jewish row repeats the same three named-cell reads, so changing
        ' the rule means changing all eight rows.
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("J3START")
        If IsDate(subcurform.F1Book1.CtlText) Or IsNumeric(subcurform.F1Book1.CtlText) Then
            frmHolidays.lblRelJewHolDate.Item(2).Text = CDate(subcurform.F1Book1.CtlText)
        Else
            frmHolidays.lblRelJewHolDate.Item(2).Text = ""
        End If
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("J3TEXT")
        frmHolidays.lblRelJewHolName.Item(2).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("J3INCLUDE")
        frmHolidays.chkRelJewInclude.Item(2).CheckState = CType(subcurform.F1Book1.Entry, System.Windows.Forms.CheckState)

        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("J4START")
        If IsDate(subcurform.F1Book1.CtlText) Or IsNumeric(subcurform.F1Book1.CtlText) Then
            frmHolidays.lblRelJewHolDate.Item(3).Text = CDate(subcurform.F1Book1.CtlText)
        Else
            frmHolidays.lblRelJewHolDate.Item(3).Text = ""
        End If
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("J4TEXT")
        frmHolidays.lblRelJewHolName.Item(3).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("J4INCLUDE")
        frmHolidays.chkRelJewInclude.Item(3).CheckState = CType(subcurform.F1Book1.Entry, System.Windows.Forms.CheckState)

        ' J5 maps to index 4. The rows do not depend on one another, so a bad J4 cell has no
        ' effect here unless J5START itself cannot be selected.
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("J5START")
        If IsDate(subcurform.F1Book1.CtlText) Or IsNumeric(subcurform.F1Book1.CtlText) Then
            frmHolidays.lblRelJewHolDate.Item(4).Text = CDate(subcurform.F1Book1.CtlText)
        Else
            frmHolidays.lblRelJewHolDate.Item(4).Text = ""
        End If
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("J5TEXT")
        frmHolidays.lblRelJewHolName.Item(4).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("J5INCLUDE")
        frmHolidays.chkRelJewInclude.Item(4).CheckState = CType(subcurform.F1Book1.Entry, System.Windows.Forms.CheckState)

        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("J6START")
        If IsDate(subcurform.F1Book1.CtlText) Or IsNumeric(subcurform.F1Book1.CtlText) Then
            frmHolidays.lblRelJewHolDate.Item(5).Text = CDate(subcurform.F1Book1.CtlText)
        Else
            frmHolidays.lblRelJewHolDate.Item(5).Text = ""
        End If
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("J6TEXT")
        frmHolidays.lblRelJewHolName.Item(5).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("J6INCLUDE")
        frmHolidays.chkRelJewInclude.Item(5).CheckState = CType(subcurform.F1Book1.Entry, System.Windows.Forms.CheckState)

        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("J7START")
        If IsDate(subcurform.F1Book1.CtlText) Or IsNumeric(subcurform.F1Book1.CtlText) Then
            frmHolidays.lblRelJewHolDate.Item(6).Text = CDate(subcurform.F1Book1.CtlText)
        Else
            frmHolidays.lblRelJewHolDate.Item(6).Text = ""
        End If
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("J7TEXT")
        frmHolidays.lblRelJewHolName.Item(6).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("J7INCLUDE")
        frmHolidays.chkRelJewInclude.Item(6).CheckState = CType(subcurform.F1Book1.Entry, System.Windows.Forms.CheckState)

        ' J8 is the last Jewish row, and its index 7 is the highest used. lblRelJewHolDate,
        ' lblRelJewHolName and chkRelJewInclude each need eight entries.
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("J8START")
        If IsDate(subcurform.F1Book1.CtlText) Or IsNumeric(subcurform.F1Book1.CtlText) Then
            frmHolidays.lblRelJewHolDate.Item(7).Text = CDate(subcurform.F1Book1.CtlText)
        Else
            frmHolidays.lblRelJewHolDate.Item(7).Text = ""
        End If
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("J8TEXT")
        frmHolidays.lblRelJewHolName.Item(7).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("J8INCLUDE")
        ' This is the last Jewish read, and the selection is left on J8INCLUDE for the Islamic
        ' block that follows.
        frmHolidays.chkRelJewInclude.Item(7).CheckState = CType(subcurform.F1Book1.Entry, System.Windows.Forms.CheckState)

        'Islamic
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("I1START")
        ' Islamic rows I1 and I2 map to indices 0 and 1.
        If IsDate(subcurform.F1Book1.CtlText) Or IsNumeric(subcurform.F1Book1.CtlText) Then
            ' When either test passes, the Islamic date is shown through the same CDate conversion
            ' as the other rows. The Islamic difference appears only in the Else branch.
            frmHolidays.lblRelIslaHolDate.Item(0).Text = CDate(subcurform.F1Book1.CtlText)
        Else
            ' Islamic rows differ from the other religious and national rows here. A start cell
            ' that is neither a date nor a number shows "Not Available" instead of an empty label.
            frmHolidays.lblRelIslaHolDate.Item(0).Text = "Not Available"
        End If
        ' The Islamic name is read whichever branch ran above. A "Not Available" date does not
        ' stop the name or the include state of that row from being filled.
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("I1TEXT")
        frmHolidays.lblRelIslaHolName.Item(0).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("I1INCLUDE")
        ' chkRelIslaInclude(0) follows the same integer conversion as every other include box. A
        ' failed read leaves the box as it was.
        frmHolidays.chkRelIslaInclude.Item(0).CheckState = CType(subcurform.F1Book1.Entry, System.Windows.Forms.CheckState)

        ' I2 maps to index 1, the highest Islamic index used.
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("I2START")
        If IsDate(subcurform.F1Book1.CtlText) Or IsNumeric(subcurform.F1Book1.CtlText) Then
            frmHolidays.lblRelIslaHolDate.Item(1).Text = CDate(subcurform.F1Book1.CtlText)
        Else
            ' This literal is written exactly as shown. Any later read of this label sees the text
            ' "Not Available" and not an empty string.
            frmHolidays.lblRelIslaHolDate.Item(1).Text = "Not Available"
        End If
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("I2TEXT")
        frmHolidays.lblRelIslaHolName.Item(1).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("I2INCLUDE")
        ' The selection stays on I2INCLUDE. The family block that follows starts with a TEXT name,
        ' so a missing F1TEXT name would fill txtFamHolName(0) with that include cell's content,
        ' such as "1".
        frmHolidays.chkRelIslaInclude.Item(1).CheckState = CType(subcurform.F1Book1.Entry, System.Windows.Forms.CheckState)

        'Family
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("F1TEXT")
        ' Family rows read the name first, then the start date. The date is converted without the
        ' IsDate or IsNumeric test used for the rows above. When a cell is empty or holds no date,
        ' CDate fails, the error is skipped, and the start field keeps its earlier text instead of
        ' being cleared.
        frmHolidays.txtFamHolName.Item(0).Text = subcurform.F1Book1.Entry
        ' If F1START cannot be selected, the selection stays on F1TEXT and CDate is applied to the
        ' holiday name. A name that is not date text fails, and gtFamStartDate(0) keeps its
        ' earlier text.
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("F1START")
        ' This row converts CtlText. F2 to F8 and all user-defined rows convert Entry.
        frmHolidays.gtFamStartDate(0).Text = CDate(subcurform.F1Book1.CtlText)
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("F1INCLUDE")
        ' Family include states go to chkFamInclude, again as an integer converted to CheckState.
        ' A failure leaves the box unchanged.
        frmHolidays.chkFamInclude.Item(0).CheckState = CType(subcurform.F1Book1.Entry, System.Windows.Forms.CheckState)

        ' Family rows F2 to F8 keep the TEXT, START, INCLUDE order. gtFamStartDate is indexed
        ' directly, without Item, but F2 still maps to index 1.
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("F2TEXT")
        frmHolidays.txtFamHolName.Item(1).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("F2START")
        ' Unlike the national and religious rows, the date is converted straight from Entry with
        ' no test, so a failed conversion leaves gtFamStartDate(1) unchanged.
        frmHolidays.gtFamStartDate(1).Text = CDate(subcurform.F1Book1.Entry)
        ' If F2START could not be selected, the cell still selected is F2TEXT. Once this selection
        ' succeeds, the include state again comes from the proper cell.
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("F2INCLUDE")
        frmHolidays.chkFamInclude.Item(1).CheckState = CType(subcurform.F1Book1.Entry, System.Windows.Forms.CheckState)

        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("F3TEXT")
        frmHolidays.txtFamHolName.Item(2).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("F3START")
        ' F3 maps to index 2. Because no date test is made first, a start cell holding plain text
        ' gives no visible sign on the form. The start field simply shows whatever it held before.
        frmHolidays.gtFamStartDate(2).Text = CDate(subcurform.F1Book1.Entry)
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("F3INCLUDE")
        frmHolidays.chkFamInclude.Item(2).CheckState = CType(subcurform.F1Book1.Entry, System.Windows.Forms.CheckState)

        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("F4TEXT")
        frmHolidays.txtFamHolName.Item(3).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("F4START")
        frmHolidays.gtFamStartDate(3).Text = CDate(subcurform.F1Book1.Entry)
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("F4INCLUDE")
        frmHolidays.chkFamInclude.Item(3).CheckState = CType(subcurform.F1Book1.Entry, System.Windows.Forms.CheckState)

        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("F5TEXT")
        frmHolidays.txtFamHolName.Item(4).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("F5START")
        ' F5 maps to index 4, in each of the family collections: txtFamHolName, gtFamStartDate and
        ' chkFamInclude.
        frmHolidays.gtFamStartDate(4).Text = CDate(subcurform.F1Book1.Entry)
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("F5INCLUDE")
        frmHolidays.chkFamInclude.Item(4).CheckState = CType(subcurform.F1Book1.Entry, System.Windows.Forms.CheckState)

        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("F6TEXT")
        frmHolidays.txtFamHolName.Item(5).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("F6START")
        frmHolidays.gtFamStartDate(5).Text = CDate(subcurform.F1Book1.Entry)
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("F6INCLUDE")
        frmHolidays.chkFamInclude.Item(5).CheckState = CType(subcurform.F1Book1.Entry, System.Windows.Forms.CheckState)

        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("F7TEXT")
        frmHolidays.txtFamHolName.Item(6).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("F7START")
        frmHolidays.gtFamStartDate(6).Text = CDate(subcurform.F1Book1.Entry)
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("F7INCLUDE")
        frmHolidays.chkFamInclude.Item(6).CheckState = CType(subcurform.F1Book1.Entry, System.Windows.Forms.CheckState)

        ' F8 is the last family row, and index 7 is the highest used in each of the three family
        ' collections.
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("F8TEXT")
        frmHolidays.txtFamHolName.Item(7).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("F8START")
        frmHolidays.gtFamStartDate(7).Text = CDate(subcurform.F1Book1.Entry)
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("F8INCLUDE")
        ' After F8INCLUDE the selection moves to the user-defined block. A missing U1TEXT name
        ' would copy this include cell's content into txtUDHolName(0).
        frmHolidays.chkFamInclude.Item(7).CheckState = CType(subcurform.F1Book1.Entry, System.Windows.Forms.CheckState)

        'User-Defined
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("U1TEXT")
        ' User-defined rows carry an end date as well as a start date, read in the order TEXT,
        ' START, END, INCLUDE. As with family rows, both dates are converted without a prior test,
        ' so an empty or invalid date cell leaves that field as it was.
        frmHolidays.txtUDHolName.Item(0).Text = subcurform.F1Book1.Entry
        ' If U1START cannot be selected, CDate is applied to the U1TEXT holiday name. A name that
        ' is not date text fails, and gtUDStartDate(0) keeps its earlier text.
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("U1START")
        ' gtUDStartDate and gtUDEndDate are indexed like the other collections, so U1 uses index
        ' 0.
        frmHolidays.gtUDStartDate(0).Text = CDate(subcurform.F1Book1.Entry)
        ' The end date is read on its own. The code never compares it with the start, so an end
        ' earlier than the start, or an end with an empty start, is shown exactly as converted.
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("U1END")
        ' If U1END cannot be selected, the selection stays on U1START. The end field then receives
        ' the same date as the start field: a start cell holding date D shows D in both fields.
        frmHolidays.gtUDEndDate(0).Text = CDate(subcurform.F1Book1.Entry)
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("U1INCLUDE")
        ' chkUDInclude(0) takes its state from U1INCLUDE. With the name missing, the U1END date
        ' text is converted instead, which usually fails and leaves the box unchanged.
        frmHolidays.chkUDInclude.Item(0).CheckState = CType(subcurform.F1Book1.Entry, System.Windows.Forms.CheckState)

        ' U2 maps to index 1 of txtUDHolName, gtUDStartDate, gtUDEndDate and chkUDInclude. Each
        ' row sets four controls, where the family rows set three.
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("U2TEXT")
        frmHolidays.txtUDHolName.Item(1).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("U2START")
        frmHolidays.gtUDStartDate(1).Text = CDate(subcurform.F1Book1.Entry)
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("U2END")
        frmHolidays.gtUDEndDate(1).Text = CDate(subcurform.F1Book1.Entry)
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("U2INCLUDE")
        frmHolidays.chkUDInclude.Item(1).CheckState = CType(subcurform.F1Book1.Entry, System.Windows.Forms.CheckState)

        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("U3TEXT")
        frmHolidays.txtUDHolName.Item(2).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("U3START")
        frmHolidays.gtUDStartDate(2).Text = CDate(subcurform.F1Book1.Entry)
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("U3END")
        frmHolidays.gtUDEndDate(2).Text = CDate(subcurform.F1Book1.Entry)
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("U3INCLUDE")
        frmHolidays.chkUDInclude.Item(2).CheckState = CType(subcurform.F1Book1.Entry, System.Windows.Forms.CheckState)

        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("U4TEXT")
        frmHolidays.txtUDHolName.Item(3).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("U4START")
        frmHolidays.gtUDStartDate(3).Text = CDate(subcurform.F1Book1.Entry)
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("U4END")
        frmHolidays.gtUDEndDate(3).Text = CDate(subcurform.F1Book1.Entry)
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("U4INCLUDE")
        frmHolidays.chkUDInclude.Item(3).CheckState = CType(subcurform.F1Book1.Entry, System.Windows.Forms.CheckState)

        ' U5 maps to index 4. Its START and END reads are in the same order as in U1, so the
        ' fallback from a missing END name to the start cell holds here too.
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("U5TEXT")
        frmHolidays.txtUDHolName.Item(4).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("U5START")
        frmHolidays.gtUDStartDate(4).Text = CDate(subcurform.F1Book1.Entry)
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("U5END")
        frmHolidays.gtUDEndDate(4).Text = CDate(subcurform.F1Book1.Entry)
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("U5INCLUDE")
        frmHolidays.chkUDInclude.Item(4).CheckState = CType(subcurform.F1Book1.Entry, System.Windows.Forms.CheckState)

        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("U6TEXT")
        frmHolidays.txtUDHolName.Item(5).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("U6START")
        frmHolidays.gtUDStartDate(5).Text = CDate(subcurform.F1Book1.Entry)
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("U6END")
        frmHolidays.gtUDEndDate(5).Text = CDate(subcurform.F1Book1.Entry)
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("U6INCLUDE")
        frmHolidays.chkUDInclude.Item(5).CheckState = CType(subcurform.F1Book1.Entry, System.Windows.Forms.CheckState)

        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("U7TEXT")
        frmHolidays.txtUDHolName.Item(6).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("U7START")
        frmHolidays.gtUDStartDate(6).Text = CDate(subcurform.F1Book1.Entry)
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("U7END")
        frmHolidays.gtUDEndDate(6).Text = CDate(subcurform.F1Book1.Entry)
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("U7INCLUDE")
        frmHolidays.chkUDInclude.Item(6).CheckState = CType(subcurform.F1Book1.Entry, System.Windows.Forms.CheckState)

        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("U8TEXT")
        frmHolidays.txtUDHolName.Item(7).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("U8START")
        frmHolidays.gtUDStartDate(7).Text = CDate(subcurform.F1Book1.Entry)
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("U8END")
        frmHolidays.gtUDEndDate(7).Text = CDate(subcurform.F1Book1.Entry)
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("U8INCLUDE")
        frmHolidays.chkUDInclude.Item(7).CheckState = CType(subcurform.F1Book1.Entry, System.Windows.Forms.CheckState)

        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("U9TEXT")
        frmHolidays.txtUDHolName.Item(8).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("U9START")
        frmHolidays.gtUDStartDate(8).Text = CDate(subcurform.F1Book1.Entry)
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("U9END")
        frmHolidays.gtUDEndDate(8).Text = CDate(subcurform.F1Book1.Entry)
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("U9INCLUDE")
        frmHolidays.chkUDInclude.Item(8).CheckState = CType(subcurform.F1Book1.Entry, System.Windows.Forms.CheckState)

        ' U10 is the first two-digit user-defined name and maps to index 9. U10TEXT through
        ' U10INCLUDE are names in their own right.
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("U10TEXT")
        frmHolidays.txtUDHolName.Item(9).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("U10START")
        frmHolidays.gtUDStartDate(9).Text = CDate(subcurform.F1Book1.Entry)
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("U10END")
        frmHolidays.gtUDEndDate(9).Text = CDate(subcurform.F1Book1.Entry)
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("U10INCLUDE")
        frmHolidays.chkUDInclude.Item(9).CheckState = CType(subcurform.F1Book1.Entry, System.Windows.Forms.CheckState)

        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("U11TEXT")
        frmHolidays.txtUDHolName.Item(10).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("U11START")
        frmHolidays.gtUDStartDate(10).Text = CDate(subcurform.F1Book1.Entry)
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("U11END")
        frmHolidays.gtUDEndDate(10).Text = CDate(subcurform.F1Book1.Entry)
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("U11INCLUDE")
        frmHolidays.chkUDInclude.Item(10).CheckState = CType(subcurform.F1Book1.Entry, System.Windows.Forms.CheckState)

        ' U12 is the last user-defined row. Index 11 is the highest used, so the four user-defined
        ' collections each need twelve entries.
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("U12TEXT")
        frmHolidays.txtUDHolName.Item(11).Text = subcurform.F1Book1.Entry
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("U12START")
        frmHolidays.gtUDStartDate(11).Text = CDate(subcurform.F1Book1.Entry)
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("U12END")
        frmHolidays.gtUDEndDate(11).Text = CDate(subcurform.F1Book1.Entry)
        subcurform.F1Book1.Selection = subcurform.F1Book1.DefinedName("U12INCLUDE")
        ' This is the final read before the sheet index is restored. Errors are still skipped
        ' here, so even a failed CheckState assignment lets the restore run.
        frmHolidays.chkUDInclude.Item(11).CheckState = CType(subcurform.F1Book1.Entry, System.Windows.Forms.CheckState)
        ' Because errors are skipped, this restore is reached on every run. Only the sheet index
        ' is put back; the selection stays on U12INCLUDE, the last name read.
        subcurform.F1Book1.Sheet = d

    End Sub


End Module

Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Module ModPTC
    ''' <summary>
    ''' One note record; all four fields are plain strings, so any year, time or note text kept here
    ''' is text whose format is set by whatever code fills it.
    ''' </summary>
    Structure ChildNoteArray
        Dim Name As String
        Dim year_Renamed As String
        Dim TransferTime As String
        Dim NoteText As String
    End Structure

    ''' <summary>
    ''' Per-child holiday record: each holiday has a one-character flag field and a string field
    ''' with the same stem plus Date, for example MothersDay with MothersDayDate. A new holiday
    ''' needs both fields added. The one exception to matching stems is PredidentsDay, whose date
    ''' field is spelled PresidentsDayDate.
    ''' </summary>
    Structure AllChildHolidays
        Dim ChildName As String
        ''' <summary>
        ''' VBFixedString(1) fixes this flag at one character in Visual Basic file record I/O, and
        ''' MarshalAs ByValArray with SizeConst 1 gives it one inline char when marshalled. Like
        ''' every Char() field in a Structure, it starts as Nothing, so the array must be allocated
        ''' before an element is set; the same holds for every flag below.
        ''' </summary>
        <VBFixedString(1), _
        System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Dim MothersDay() As Char
        <VBFixedString(1), _
       System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Dim MemorialDay() As Char
        <VBFixedString(1), _
       System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Dim FathersDay() As Char
        <VBFixedString(1), _
       System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Dim Independenceday() As Char
        <VBFixedString(1), _
       System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Dim LaborDay() As Char
        <VBFixedString(1), _
       System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Dim halloween() As Char
        <VBFixedString(1), _
       System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Dim Thanksgiving() As Char
        <VBFixedString(1), _
      System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Dim DayafterThanksgiving() As Char
        <VBFixedString(1), _
     System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Dim Newyearseveday() As Char
        <VBFixedString(1), _
  System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Dim NewYearsDay() As Char
        <VBFixedString(1), _
      System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Dim PredidentsDay() As Char
        <VBFixedString(1), _
    System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Dim MLKDay() As Char
        <VBFixedString(1), _
      System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Dim ColumbusDay() As Char
        <VBFixedString(1), _
 System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Dim VeteransDay() As Char
        <VBFixedString(1), _
     System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Dim EasterSunday() As Char
        <VBFixedString(1), _
    System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Dim ChristmasDay() As Char
        <VBFixedString(1), _
    System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Dim Purim() As Char
        <VBFixedString(1), _
    System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Dim RoshHashanah() As Char
        <VBFixedString(1), _
   System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Dim YomKippur() As Char
        <VBFixedString(1), _
  System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Dim Hanukkahnight1() As Char
        <VBFixedString(1), _
 System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Dim Passover() As Char
        <VBFixedString(1), _
System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Dim SimhatTorah() As Char
        <VBFixedString(1), _
  System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Dim Sukkot() As Char
        <VBFixedString(1), _
  System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Dim Shavuot() As Char
        <VBFixedString(1), _
  System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Dim EidalFitr() As Char
        <VBFixedString(1), _
System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Dim EidalHadr() As Char
        <VBFixedString(1), _
        System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Dim MothersBirthday() As Char
        <VBFixedString(1), _
         System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Dim FathersBirthday() As Char
        <VBFixedString(1), _
        System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Dim Child1Birthday() As Char
        <VBFixedString(1), _
         System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Dim Child2Birthday() As Char
        <VBFixedString(1), _
        System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Dim Child3Birthday() As Char
        <VBFixedString(1), _
         System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Dim Child4Birthday() As Char
        <VBFixedString(1), _
        System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Dim Child5Birthday() As Char
        <VBFixedString(1), _
         System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Dim Child6Birthday() As Char
        ''' <summary>
        ''' Date strings for the flags above, in the same holiday order; the structure fixes no
        ''' format for them, and any that is never assigned stays Nothing.
        ''' </summary>
        Dim MothersDayDate As String
        Dim MemorialDayDate As String
        Dim FathersDayDate As String
        Dim IndependencedayDate As String
        Dim LaborDayDate As String
        Dim halloweenDate As String
        Dim ThanksgivingDate As String
        Dim DayafterThanksgivingDate As String
        Dim NewyearsevedayDate As String
        Dim NewYearsDayDate As String
        Dim PresidentsDayDate As String
        Dim MLKDayDate As String
        Dim ColumbusDayDate As String
        Dim VeteransDayDate As String
        Dim EasterSundayDate As String
        Dim ChristmasDayDate As String
        Dim PurimDate As String
        Dim RoshHashanahDate As String
        Dim YomKippurDate As String
        Dim Hanukkahnight1Date As String
        Dim PassoverDate As String
        Dim SimhatTorahDate As String
        Dim SukkotDate As String
        Dim ShavuotDate As String
        Dim EidalFitrDate As String
        Dim EidalHadrDate As String
        Dim MothersBirthdayDate As String
        Dim FathersBirthdayDate As String
        Dim Child1BirthdayDate As String
        Dim Child2BirthdayDate As String
        Dim Child3BirthdayDate As String
        Dim Child4BirthdayDate As String
        Dim Child5BirthdayDate As String
        Dim Child6BirthdayDate As String
    End Structure

    ''' <summary>
    ''' Holiday record holding, for each holiday, one Integer field prefixed M_ and one prefixed F_.
    ''' It also has the same Date string fields as AllChildHolidays, so the two structures line up
    ''' by name.
    ''' </summary>
    Structure AllAHChildHolidays
        Dim ChildName As String
        ''' <summary>
        ''' M_ block: one Integer per holiday, each 0 until assigned.
        ''' </summary>
        Dim M_MothersDay As Integer
        Dim M_MemorialDay As Integer
        Dim M_FathersDay As Integer
        Dim M_Independenceday As Integer
        Dim M_LaborDay As Integer
        Dim M_halloween As Integer
        Dim M_Thanksgiving As Integer
        Dim M_DayafterThanksgiving As Integer
        Dim M_Newyearseveday As Integer
        Dim M_NewYearsDay As Integer
        Dim M_PredidentsDay As Integer
        Dim M_MLKDay As Integer
        Dim M_ColumbusDay As Integer
        Dim M_VeteransDay As Integer
        Dim M_EasterSunday As Integer
        Dim M_ChristmasDay As Integer
        Dim M_Purim As Integer
        Dim M_RoshHashanah As Integer
        Dim M_YomKippur As Integer
        Dim M_Hanukkahnight1 As Integer
        Dim M_Passover As Integer
        Dim M_SimhatTorah As Integer
        Dim M_Sukkot As Integer
        Dim M_Shavuot As Integer
        Dim M_EidalFitr As Integer
        Dim M_EidalHadr As Integer
        Dim M_MothersBirthday As Integer
        Dim M_FathersBirthday As Integer
        Dim M_Child1Birthday As Integer
        Dim M_Child2Birthday As Integer
        Dim M_Child3Birthday As Integer
        Dim M_Child4Birthday As Integer
        Dim M_Child5Birthday As Integer
        Dim M_Child6Birthday As Integer

        ''' <summary>
        ''' The F_ block mirrors the M_ block field for field, in the same holiday order and with
        ''' the same PredidentsDay spelling.
        ''' </summary>
        Dim F_MothersDay As Integer
        Dim F_MemorialDay As Integer
        Dim F_FathersDay As Integer
        Dim F_Independenceday As Integer
        Dim F_LaborDay As Integer
        Dim F_halloween As Integer
        Dim F_Thanksgiving As Integer
        Dim F_DayafterThanksgiving As Integer
        Dim F_Newyearseveday As Integer
        Dim F_NewYearsDay As Integer
        Dim F_PredidentsDay As Integer
        Dim F_MLKDay As Integer
        Dim F_ColumbusDay As Integer
        Dim F_VeteransDay As Integer
        Dim F_EasterSunday As Integer
        Dim F_ChristmasDay As Integer
        Dim F_Purim As Integer
        Dim F_RoshHashanah As Integer
        Dim F_YomKippur As Integer
        Dim F_Hanukkahnight1 As Integer
        Dim F_Passover As Integer
        Dim F_SimhatTorah As Integer
        Dim F_Sukkot As Integer
        Dim F_Shavuot As Integer
        Dim F_EidalFitr As Integer
        Dim F_EidalHadr As Integer
        Dim F_MothersBirthday As Integer
        Dim F_FathersBirthday As Integer
        Dim F_Child1Birthday As Integer
        Dim F_Child2Birthday As Integer
        Dim F_Child3Birthday As Integer
        Dim F_Child4Birthday As Integer
        Dim F_Child5Birthday As Integer
        Dim F_Child6Birthday As Integer

        ''' <summary>
        ''' These date fields are named exactly as in AllChildHolidays, so values can be copied
        ''' field by field between the two structures.
        ''' </summary>
        Dim MothersDayDate As String
        Dim MemorialDayDate As String
        Dim FathersDayDate As String
        Dim IndependencedayDate As String
        Dim LaborDayDate As String
        Dim halloweenDate As String
        Dim ThanksgivingDate As String
        Dim DayafterThanksgivingDate As String
        Dim NewyearsevedayDate As String
        Dim NewYearsDayDate As String
        Dim PresidentsDayDate As String
        Dim MLKDayDate As String
        Dim ColumbusDayDate As String
        Dim VeteransDayDate As String
        Dim EasterSundayDate As String
        Dim ChristmasDayDate As String
        Dim PurimDate As String
        Dim RoshHashanahDate As String
        Dim YomKippurDate As String
        Dim Hanukkahnight1Date As String
        Dim PassoverDate As String
        Dim SimhatTorahDate As String
        Dim SukkotDate As String
        Dim ShavuotDate As String
        Dim EidalFitrDate As String
        Dim EidalHadrDate As String
        Dim MothersBirthdayDate As String
        Dim FathersBirthdayDate As String
        Dim Child1BirthdayDate As String
        Dim Child2BirthdayDate As String
        Dim Child3BirthdayDate As String
        Dim Child4BirthdayDate As String
        Dim Child5BirthdayDate As String
        Dim Child6BirthdayDate As String
    End Structure

    ''' <summary>
    ''' One included holiday for one child, with Integer hour counts in MomHours, DadHours and
    ''' GPHours and the holiday date held as a string.
    ''' </summary>
    Structure IncludedOVUDHolidays
        Dim ChildName As String
        Dim HolidayName As String
        Dim MomHours As Integer
        Dim DadHours As Integer
        Dim GPHours As Integer
        Dim HolidayDate As String
    End Structure

    ''' <summary>
    ''' Same shape as IncludedOVUDHolidays without GPHours, so copying from that structure into this
    ''' one drops the GPHours value.
    ''' </summary>
    Structure IncludedAHHolidays
        Dim ChildName As String
        Dim HolidayName As String
        Dim MomHours As Integer
        Dim DadHours As Integer
        Dim HolidayDate As String
    End Structure

    ''' <summary>
    ''' Holiday definition identified by a section string and a number, with start and end dates as
    ''' strings and an Integer include field. HolidaySave has the same field types in the same order
    ''' under plainer names.
    ''' </summary>
    Structure HolidayArray
        Dim sSection As String
        Dim nNumber As Integer
        Dim sHolName As String
        Dim sStartDate As String
        Dim sEndDate As String
        Dim nInclude As Integer
    End Structure
    
    ''' <summary>
    ''' Ties a month and day to a grid cell by row and column, together with a custodian string and
    ''' an Integer day of the week.
    ''' </summary>
    Structure CellDayArray
        Dim Month_Renamed As Integer
        Dim Day_Renamed As Integer
        Dim CellRowLocation As Integer
        Dim CellColLocation As Integer
        Dim Custodian As String
        Dim DayOfWeek As Integer
    End Structure

    ''' <summary>
    ''' Holiday marker for a grid cell: the date and day number are strings, the position is nCol
    ''' and nRow, and isHoliday is False until set.
    ''' </summary>
    Structure aHolidayArray
        Dim Date_Renamed As String
        Dim DayNumber As String
        Dim nCol As Integer
        Dim nRow As Integer
        Dim isHoliday As Boolean
    End Structure

    ''' <summary>
    ''' Field-for-field counterpart of HolidayArray, so one can be copied into the other member by
    ''' member in declaration order.
    ''' </summary>
    Structure HolidaySave
        Dim Section As String
        Dim Number As Integer
        Dim Name As String
        Dim StartDate As String
        Dim EndDate As String
        Dim Include As Integer
    End Structure

    ''' <summary>
    ''' Two 32-bit Integer halves of a 64-bit value, low part first, as in the Win32 FILETIME
    ''' layout. Being Private, it is usable only by code inside ModPTC.
    ''' </summary>
    Private Structure FILETIME
        Dim dwLowDateTime As Integer
        Dim dwHighDateTime As Integer
    End Structure

    ''' <summary>
    ''' Shifts each character code of text by the code of the matching pw character: it adds when
    ''' type_of is True and subtracts when it is False. A False call with the same pw therefore
    ''' reverses a True call. Sums above 255 wrap by subtracting 255, and differences below 1 wrap
    ''' by adding 255. For example, 200 plus 100 is 300, which becomes 45, and 45 minus 100 is -55,
    ''' which becomes 200 again.
    ''' </summary>
    Function CSCEncrypt(ByRef text As String, ByRef pw As String, ByRef type_of As Boolean) As String
        Dim retstr, textchar, pwchar, temp As String
        ' Short holds the largest sum of two ANSI codes, 255 plus 255. The loop bound comes from
        ' CShort(Len(text)), so text longer than 32767 characters makes that conversion overflow.
        Dim i, pw_index, text_ascii, pw_ascii, char_asc, cr_asc As Short
        ' Empty text leaves the function without ever assigning its result, so the caller gets
        ' Nothing.
        If Len(text) = 0 Then
            Exit Function
        End If
        ' An empty pw also yields Nothing, because the jump to ErrHand skips the assignment of the
        ' result.
        If Len(pw) = 0 Then
            GoTo ErrHand
        End If
        ' pw_index walks pw one character per text character and restarts at 1 after the last one,
        ' so with pw "ab" text characters 1 to 4 use a, b, a and b.
        pw_index = 1
        For i = 1 To CShort(Len(text))
            textchar = Mid(text, i, 1)
            ' Asc and Chr both use the current ANSI code page for codes above 127, so a round trip
            ' holds only when encrypting and decrypting run under the same code page.
            text_ascii = Asc(textchar)
            ' The password character is read before pw_index advances, so the first text character
            ' always pairs with the first pw character.
            pwchar = Mid(pw, pw_index, 1)
            pw_ascii = Asc(pwchar)
            pw_index = pw_index + 1
            If pw_index > Len(pw) Then
                pw_index = 1
            End If
            Select Case type_of
                Case True
                    char_asc = text_ascii + pw_ascii
                    ' A text code of 65 with a pw code of 66 gives 131, which is kept as is,
                    ' because only sums above 255 wrap.
                    If char_asc > 255 Then
                        cr_asc = char_asc - 255
                        temp = Chr(cr_asc)
                    Else
                        temp = Chr(char_asc)
                    End If
                Case False
                    char_asc = text_ascii - pw_ascii
                    ' A difference of 0 or less wraps up by 255. For example, 1 minus 100 is -99,
                    ' which becomes 156 and undoes the encrypt step where 156 plus 100 made 256
                    ' and wrapped to 1.
                    If char_asc < 1 Then
                        cr_asc = char_asc + 255
                        temp = Chr(cr_asc)
                    Else
                        temp = Chr(char_asc)
                    End If
            End Select
            ' Exactly one character is appended per input character, so a non-empty result always
            ' has the same length as text.
            retstr = retstr & temp
        Next i
        CSCEncrypt = retstr
        ' DoEvents lets the Windows Forms message loop handle pending messages once the whole
        ' string is built, not after each character.
        System.Windows.Forms.Application.DoEvents()
        Exit Function
' ErrHand is reached only through the jump for an empty pw; it does nothing, so the result stays
' Nothing.
ErrHand:
    End Function
End Module

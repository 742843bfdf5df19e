Option Strict Off
Option Explicit On
''' <summary>
''' The Resizer class: FindAllControls records each control's bounds and font size against the
''' form's client size; ResizeAllControls scales them to the form's present size.
''' </summary>
Friend Class Resizer
    ''' <summary>
    ''' Holds every control under the form, nested ones included, because RecordControls recurses
    ''' into each control's own Controls.
    ''' </summary>
    Private mOriginal As New Dictionary(Of Control, RectangleF)
    Private mFontSize As New Dictionary(Of Control, Single)
    ''' <summary>
    ''' The client size at the last FindAllControls call; while its width or height is 0,
    ''' ResizeAllControls does nothing.
    ''' </summary>
    Private mFormSize As Size

    Public Sub FindAllControls(ByRef frm As Form)
        mOriginal.Clear()
        mFontSize.Clear()
        mFormSize = frm.ClientSize
        RecordControls(frm)
    End Sub

    Private Sub RecordControls(ByVal parent As Control)
        Dim ctl As Control
        For Each ctl In parent.Controls
            ' Left and Top are relative to the parent, so a nested control scales inside its
            ' container as the container itself scales.
            mOriginal(ctl) = New RectangleF(ctl.Left, ctl.Top, ctl.Width, ctl.Height)
            mFontSize(ctl) = ctl.Font.Size
            RecordControls(ctl)
        Next
    End Sub

    Public Sub ResizeAllControls(ByRef frm As Form)
        Dim xRatio, yRatio As Single
        If mFormSize.Width = 0 Or mFormSize.Height = 0 Then Exit Sub
        ' Example: recorded at 400x300 and now 800x450, xRatio is 2 and yRatio 1.5, so a control
        ' at (10, 20, 100, 30) moves to (20, 30, 200, 45).
        xRatio = frm.ClientSize.Width / mFormSize.Width
        yRatio = frm.ClientSize.Height / mFormSize.Height
        Dim ctl As Control
        Dim r As RectangleF
        For Each ctl In mOriginal.Keys
            r = mOriginal(ctl)
            ctl.SetBounds(CInt(r.Left * xRatio), CInt(r.Top * yRatio), CInt(r.Width * xRatio), CInt(r.Height * yRatio))
            ' Fonts scale by the smaller ratio from the recorded size, so repeated resizes never
            ' compound; in the example above, 10pt becomes 15pt.
            If Math.Min(xRatio, yRatio) > 0 Then ctl.Font = New Font(ctl.Font.FontFamily, mFontSize(ctl) * Math.Min(xRatio, yRatio), ctl.Font.Style)
        Next
    End Sub

End Class

Module Shown
    ''' <summary>
    ''' Puts the controls on a shown form, as a program does, so that the form's ValidateChildren
    ''' raises their Validating.
    ''' </summary>
    Function OnForm(ParamArray controls() As Control) As Form
        Dim form As New Form
        form.Controls.AddRange(controls)
        form.Show()
        Return form
    End Function

    ' Column 0 holds the label, the columns after it the boxes.
    Function Cell(c As UserControl, column As Integer) As Control
        Return CType(c.Controls(0), TableLayoutPanel).GetControlFromPosition(column, 0)
    End Function
End Module

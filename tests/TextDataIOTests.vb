''' <summary>
''' Exercises TextDataIO through its public properties and through the inner label and TextBox,
''' which Cell reaches in the control's TableLayoutPanel. Tests that rely on focus or on
''' ValidateChildren put the control on a shown form via OnForm and dispose it with Using, while the
''' number test drives the bare control.
''' </summary>
Public Class TextDataIOTests

    <Fact>
    Sub LabelledEntry()
        Dim c As New TextDataIO
        Using form = OnForm(c)
            Dim box As TextBox = Cell(c, 1)
            Dim senders As New List(Of Object)
            AddHandler c.ValueTextChanged, Sub(s, e) senders.Add(s)
            c.LabelText = "Name"
            c.ValueText = "Anna"
            box.Text = "Anne"
            c.ValueReadOnly = True
            c.ValuePasswordChar = "*"c
            c.LabelRatioSizeType = SizeType.Absolute
            c.LabelRatio = 60
            form.PerformLayout()
            Assert.Equal("Name", Cell(c, 0).Text)
            Assert.Equal("Anne", c.ValueText)
            ' ValueTextChanged carries the inner TextBox as sender. It fires once for the
            ' ValueText assignment and once for typing into the box, and setting LabelText raises
            ' nothing.
            Assert.Equal({box, box}, senders)
            Assert.True(box.ReadOnly)
            Assert.Equal("*"c, box.PasswordChar)
            ' With SizeType.Absolute, LabelRatio is taken as pixels for column 0, and
            ' PerformLayout makes GetColumnWidths reflect it.
            Assert.Equal(60, CType(c.Controls(0), TableLayoutPanel).GetColumnWidths()(0))
        End Using
    End Sub

    <Fact>
    Sub Number()
        Dim c As New TextDataIO
        Dim raised = 0
        AddHandler c.ValueTextChanged, Sub() raised += 1
        c.ValueNumber = 12.5
        Assert.Equal((12.5).ToString(), c.ValueText)
        Assert.Equal(12.5, c.ValueNumber)
        Assert.Equal(1, raised)
        c.ValueText = "12 kg"
        ' Text that is not wholly a number reads back as 0 rather than throwing.
        Assert.Equal(0, c.ValueNumber)
    End Sub

    <Fact>
    Sub MandatoryField()
        Dim c As New TextDataIO, other As New TextBox
        Using form = OnForm(c, other)
            Dim box As TextBox = Cell(c, 1)
            c.MandatoryField = True
            Assert.Equal(Color.FromArgb(255, 255, 192), box.BackColor)
            box.Focus()
            other.Focus()
            ' An empty mandatory box cancels its Validating, so focus stays in it and it turns
            ' InvalidColor.
            Assert.True(box.Focused)
            Assert.Equal(c.InvalidColor, box.BackColor)
            Assert.False(form.ValidateChildren())
            c.ValueText = "x"
            ' Filling the box restores MandatoryColor at once, without another validation.
            Assert.Equal(c.MandatoryColor, box.BackColor)
        End Using
    End Sub

    <Fact>
    Sub MandatoryField_FilledPasses_SetColoursApply_OffGoesToDefault()
        Dim c As New TextDataIO
        Using form = OnForm(c)
            Dim box As TextBox = Cell(c, 1)
            c.MandatoryField = True
            c.ValueText = "x"
            Assert.True(form.ValidateChildren())
            c.MandatoryColor = Color.Gold
            ' Changing MandatoryColor recolours the box immediately.
            Assert.Equal(Color.Gold, box.BackColor)
            c.InvalidColor = Color.Red
            c.ValueText = ""
            form.ValidateChildren()
            Assert.Equal(Color.Red, box.BackColor)
            c.DefaultColor = Color.Azure
            c.MandatoryField = False
            ' Switching MandatoryField off applies DefaultColor, and an empty box then validates.
            Assert.Equal(Color.Azure, box.BackColor)
            Assert.True(form.ValidateChildren())
        End Using
    End Sub

    <Fact>
    Sub ForbiddenCharacter()
        Dim c As New TextDataIO
        Dim warnings = 0
        Using timer As New Timer With {.Interval = 200}
            ' The warning is modal: close it from a timer and count it.
            AddHandler timer.Tick, Sub()
                                       For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                           If f.Modal Then f.Close() : warnings += 1
                                       Next
                                   End Sub
            timer.Start()
            ' The double quote is stripped by default, and one modal warning is shown per
            ' assignment. The timer's Tick runs inside that dialog's message loop.
            c.ValueText = "a""b""c"
            Assert.Equal("abc", c.ValueText)
            Assert.Equal(1, warnings)
            ' After this, "#" is the character stripped.
            c.InvalidChar = "#"c
            c.ValueText = "a#b"
            Assert.Equal("ab", c.ValueText)
            Assert.Equal(2, warnings)
        End Using
    End Sub

    <Fact>
    Sub InitialValue()
        Dim c As New TextDataIO
        Using form = OnForm(c)
            ' The empty initial value: resetting changes no text, yet recolours the invalid box.
            c.MandatoryField = True
            form.ValidateChildren()
            ' With no initial value set, resetting returns "", and still moves the box from
            ' InvalidColor back to MandatoryColor.
            Assert.Equal("", c.ResetValueToInitial())
            Assert.Equal(c.MandatoryColor, Cell(c, 1).BackColor)
            ' SetInitialValue also writes the value into the box.
            c.SetInitialValue("Graz")
            Assert.Equal("Graz", c.ValueText)
            c.ValueText = "Wien"
            Assert.Equal("Graz", c.ResetValueToInitial())
            Assert.Equal("Graz", c.ValueText)
            c.ValueText = "Linz"
            ' Nothing takes the current text, "Linz", as the initial value.
            c.SetInitialValue(Nothing)
            c.ValueText = "Wien"
            Assert.Equal("Linz", c.ResetValueToInitial())
        End Using
    End Sub

End Class

''' <summary>
''' Tests ZIPPlaceIO, whose ValueText joins the zip and town boxes with ";". They cover splitting,
''' colouring, validation and initial values, and they use the same form and Cell helpers as the
''' TextDataIO tests.
''' </summary>
Public Class ZIPPlaceIOTests

    <Fact>
    Sub ZipAndTown()
        Dim c As New ZIPPlaceIO
        Using form = OnForm(c)
            Dim senders As New List(Of Object)
            AddHandler c.ZipCodeChanged, Sub(s, e) senders.Add(s)
            ' An empty pair reads as ";".
            Assert.Equal(";", c.ValueText)
            c.ValueText = "8000;Graz"
            Assert.Equal("8000", Cell(c, 1).Text)
            Assert.Equal("Graz", Cell(c, 2).Text)
            Cell(c, 2).Text = "Wien"
            Assert.Equal("8000;Wien", c.ValueText)
            ' Over this ValueText set and town edit, ZipCodeChanged fires once, with the control
            ' itself as sender.
            Assert.Equal({c}, senders)
            c.ValueText = ""
            ' Assigning "" is normalised to ";".
            Assert.Equal(";", c.ValueText)
            c.LabelText = "Ort"
            c.LabelRatioSizeType = SizeType.Absolute
            c.LabelRatio = 60
            form.PerformLayout()
            Assert.Equal("Ort", Cell(c, 0).Text)
            Assert.Equal(60, CType(c.Controls(0), TableLayoutPanel).GetColumnWidths()(0))
        End Using
    End Sub

    <Fact>
    Sub MandatoryPair()
        Dim c As New ZIPPlaceIO, other As New TextBox
        Using form = OnForm(c, other)
            c.MandatoryColor = Color.Gold
            c.InvalidColor = Color.Red
            c.MandatoryField = True
            Assert.Equal(Color.Gold, Cell(c, 2).BackColor)
            Cell(c, 1).Focus()
            c.ValueText = "8000;"
            Cell(c, 2).Focus()
            Assert.True(Cell(c, 2).Focused)
            other.Focus()
            ' With the town empty, validation is cancelled, so focus stays inside the control.
            Assert.True(c.ContainsFocus)
            Assert.False(form.ValidateChildren())
            Assert.Equal(Color.Red, Cell(c, 1).BackColor)
            ' One empty half marks both boxes invalid.
            Assert.Equal(Color.Red, Cell(c, 2).BackColor)
            c.ValueText = "8000;Graz"
            Assert.True(form.ValidateChildren())
        End Using
    End Sub

    <Fact>
    Sub InitialValue()
        Dim c As New ZIPPlaceIO
        c.SetInitialValue("8000;Graz")
        c.ValueText = "1010;Wien"
        Assert.Equal("8000;Graz", c.ResetValueToInitial())
        Assert.Equal("8000;Graz", c.ValueText)
        c.ValueText = "1010;Wien"
        c.SetInitialValue(Nothing)
        c.ValueText = ";"
        ' Nothing keeps the current pair "1010;Wien" as the initial value.
        Assert.Equal("1010;Wien", c.ResetValueToInitial())
        c.SetInitialValue("8000")
        ' A value without ";" is taken as the zip with an empty town, and it is applied
        ' immediately.
        Assert.Equal("8000;", c.ValueText)
        c.ValueText = ";"
        c.ResetValueToInitial()
        Assert.Equal("8000;", c.ValueText)
    End Sub

End Class

' Wraps a label and one text box, laid out in a TableLayoutPanel, into a single input field. The
' same text is offered as a string (ValueText) and as a number (ValueNumber). On each text change
' the forbidden character is stripped first, then the box is recolored, and ValueTextChanged is
' raised to the host. The back color is the default when the field is optional and the mandatory
' color when it is required. It turns to the invalid color only after a Validating pass finds a
' required field empty.
Imports System.ComponentModel
Public Class TextDataIO
    Public Event ValueTextChanged(ByVal sender As Object, ByVal e As EventArgs)
    ''' <summary>
    ''' Drives the coloring and whether Validating may cancel; setters of this flag and of the
    ''' colors recolor at once, without waiting for a text edit.
    ''' </summary>
    Private bMandatoryField As Boolean
    Private sInitialValue As String
    Private cDefaultColor As Color, cMandatoryColor As Color, cInvalidColor As Color
    ''' <summary>
    ''' The double quotation mark; ValidateInput strips it from the input.
    ''' </summary>
    Private cInvalidChar As Char = ControlChars.Quote ' hochkommatta

    Public Property MandatoryField() As Boolean
        Get
            Return bMandatoryField
        End Get
        Set(ByVal Value As Boolean)
            bMandatoryField = Value
            UpdateTextBoxBackColor()
        End Set
    End Property

    ''' <summary>
    ''' Width of the label column, read according to LabelRatioSizeType: 30 means 30 percent under
    ''' SizeType.Percent but 30 pixels under SizeType.Absolute.
    ''' </summary>
    Public Property LabelRatio() As Single
        Get
            Return TableLayoutPanel.ColumnStyles(0).Width
        End Get
        Set(ByVal Value As Single)
            TableLayoutPanel.ColumnStyles(0).Width = Value
        End Set
    End Property

    Public Property LabelRatioSizeType() As System.Windows.Forms.SizeType
        Get
            Return TableLayoutPanel.ColumnStyles(0).SizeType
        End Get
        Set(ByVal Value As System.Windows.Forms.SizeType)
            TableLayoutPanel.ColumnStyles(0).SizeType = Value
        End Set
    End Property

    Public Property ValueText() As String
        Get
            Return TextBox.Text
        End Get
        Set(ByVal newValue As String)
            TextBox.Text = newValue
        End Set
    End Property

    Public Property ValueNumber() As Double
        Get
            Dim douValue As Double = 0.0
            ' TryParse uses the current culture and yields 0 on failure, so empty or non-numeric
            ' text such as "abc" reads as 0.0 instead of throwing.
            Double.TryParse(ValueText, douValue)
            Return douValue
        End Get
        Set(ByVal newValue As Double)
            ValueText = newValue.ToString()
        End Set
    End Property

    Public Property LabelText() As String
        Get
            Return Label.Text
        End Get
        Set(ByVal newValue As String)
            Label.Text = newValue
        End Set
    End Property

    Public Property DefaultColor() As Color
        Get
            Return cDefaultColor
        End Get
        Set(ByVal Value As Color)
            cDefaultColor = Value
            UpdateTextBoxBackColor()
        End Set
    End Property

    Public Property MandatoryColor() As Color
        Get
            Return cMandatoryColor
        End Get
        Set(ByVal Value As Color)
            cMandatoryColor = Value
            UpdateTextBoxBackColor()
        End Set
    End Property

    Public Property InvalidColor() As Color
        Get
            Return cInvalidColor
        End Get
        Set(ByVal Value As Color)
            cInvalidColor = Value
            UpdateTextBoxBackColor()
        End Set
    End Property

    Public Property ValueReadOnly() As Boolean
        Get
            Return TextBox.ReadOnly
        End Get
        Set(ByVal newValue As Boolean)
            TextBox.ReadOnly = newValue
        End Set
    End Property

    Public Property ValuePasswordChar() As Char
        Get
            Return TextBox.PasswordChar
        End Get
        Set(ByVal newValue As Char)
            TextBox.PasswordChar = newValue
        End Set
    End Property

    Public Property InvalidChar() As Char
        Get
            Return cInvalidChar
        End Get
        Set(ByVal newValue As Char)
            cInvalidChar = newValue
        End Set
    End Property

    Public Sub New()
        InitializeComponent()
        bMandatoryField = False
        sInitialValue = TextBox.Text
        cDefaultColor = TextBox.BackColor
        cMandatoryColor = Color.FromArgb(255, 255, 192)
        cInvalidColor = Color.DarkSalmon
    End Sub

    ''' <summary>
    ''' This handler and RaiseValueTextChanged both run on every text change.
    ''' </summary>
    Private Sub TextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox.TextChanged
        ' When ValidateInput rewrites the text, this handler re-enters for the cleaned text, finds
        ' nothing to strip and recolors; the outer recolor then just repeats it.
        ValidateInput()
        UpdateTextBoxBackColor()
    End Sub

    Private Sub ValidateInput()
        If cInvalidChar <> "" And TextBox.Text.Length > 0 Then
            ' Every occurrence anywhere in the text is removed after a single warning, so pasted
            ' a"b"c becomes abc.
            If TextBox.Text.IndexOf(cInvalidChar) > -1 Then
                MsgBox("Das eingegebene Zeichen ist nicht erlaubt!", MsgBoxStyle.Critical, "SimplyShipping - Zeichen nicht erlaubt")
                TextBox.Text = TextBox.Text.Replace(cInvalidChar, "")
            End If
        End If
    End Sub

    Private Sub UpdateTextBoxBackColor(Optional ByVal bValidating As Boolean = False)
        If bMandatoryField Then
            ' The invalid color needs the flag from Validating; any later text change recolors
            ' without it, returning a required box to the mandatory color even while still empty.
            If bValidating And TextBox.Text = "" Then
                TextBox.BackColor = cInvalidColor
            Else
                TextBox.BackColor = cMandatoryColor
            End If
        Else
            TextBox.BackColor = cDefaultColor
        End If
    End Sub

    Public Function ResetValueToInitial() As String
        ' Assigning the same text raises no TextChanged, so the explicit recolor is what clears a
        ' leftover invalid color in that case.
        TextBox.Text = sInitialValue
        UpdateTextBoxBackColor()
        Return sInitialValue
    End Function

    Public Sub SetInitialValue(ByVal sValue As String)
        ' In Visual Basic a string compared with Nothing also matches "", so both keep the current
        ' text as the initial value.
        If sValue = Nothing Then
            sInitialValue = TextBox.Text
        Else
            sInitialValue = sValue
        End If
        TextBox.Text = sInitialValue
    End Sub

    ''' <summary>
    ''' Bound to both the inner box and the control, so it can run twice as focus leaves; cancelling
    ''' holds focus until a required field has text.
    ''' </summary>
    Private Sub TextDataIO_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles TextBox.Validating, Me.Validating
        If bMandatoryField Then
            If TextBox.Text = "" Then
                UpdateTextBoxBackColor(True)
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub RaiseValueTextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TextBox.TextChanged
        RaiseEvent ValueTextChanged(sender, e)
    End Sub

End Class

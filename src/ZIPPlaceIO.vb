' Combines a label with a zip code box and a town box into one field whose value is the single
' string "zip;town". ValueText, ResetValueToInitial and SetInitialValue all convert between that
' string and the two boxes by splitting on ';'. Only zip edits recolor the boxes and raise
' ZipCodeChanged; town edits do neither. Mandatory coloring, invalid coloring after a failed
' Validating, and the initial-value reset are applied to both boxes together.
Imports System.ComponentModel

Public Class ZIPPlaceIO

    Private bMandatoryField As Boolean
    Public Event ZipCodeChanged(ByVal sender As Object, ByVal e As EventArgs)
    Private iZipPlaceRatio As Integer
    Private sInitialValue As String
    Private cDefaultColor As Color, cMandatoryColor As Color, cInvalidColor As Color

    Public Property MandatoryField() As Boolean
        Get
            Return bMandatoryField
        End Get
        Set(ByVal Value As Boolean)
            bMandatoryField = Value
            UpdateTextBoxBackColor()
        End Set
    End Property

    Public Property LabelRatio() As Single
        Get
            Return TableLayoutPanel.ColumnStyles(0).Width
        End Get
        Set(ByVal Value As Single)
            TableLayoutPanel.ColumnStyles(0).Width = Value
        End Set
    End Property

    Public Property LabelRatioSizeType() As SizeType
        Get
            Return TableLayoutPanel.ColumnStyles(0).SizeType
        End Get
        Set(ByVal Value As SizeType)
            TableLayoutPanel.ColumnStyles(0).SizeType = Value
        End Set
    End Property

    Public Property ValueText() As String
        Get
            ' Zip 12345 and town Springfield give "12345;Springfield"; two empty boxes give ";".
            Return TextBox_ZIP.Text + ";" + TextBox_Place.Text
        End Get
        Set(ByVal newValue As String)
            ' Text without a ';' goes to the ZIP box and empties the town; any text after a second
            ' ';' is dropped.
            Dim aTemp() As String = (newValue + ";").Split(";"c)
            TextBox_ZIP.Text = aTemp(0)
            TextBox_Place.Text = aTemp(1)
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

    Public Sub New()
        InitializeComponent()
        bMandatoryField = False
        sInitialValue = TextBox_ZIP.Text + ";" + TextBox_Place.Text
        ' Both boxes share one default color, taken from the zip box before any recoloring.
        cDefaultColor = TextBox_ZIP.BackColor
        cMandatoryColor = Color.FromArgb(255, 255, 192)
        cInvalidColor = Color.DarkSalmon
    End Sub

    Private Sub TextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_ZIP.TextChanged
        UpdateTextBoxBackColor()
        ' Passes this control as sender rather than the inner box, so listeners receive the whole
        ' field.
        RaiseEvent ZipCodeChanged(Me, e)
    End Sub

    Private Sub UpdateTextBoxBackColor(Optional ByVal bValidating As Boolean = False)
        If bMandatoryField Then
            ' One empty box colors both boxes invalid; a later zip edit restores the mandatory
            ' color, but editing only the town leaves the invalid color in place.
            If bValidating And (TextBox_ZIP.Text = "" Or TextBox_Place.Text = "") Then
                TextBox_ZIP.BackColor = cInvalidColor
                TextBox_Place.BackColor = cInvalidColor
            Else
                TextBox_ZIP.BackColor = cMandatoryColor
                TextBox_Place.BackColor = cMandatoryColor
            End If
        Else
            TextBox_ZIP.BackColor = cDefaultColor
            TextBox_Place.BackColor = cDefaultColor
        End If
    End Sub

    Public Function ResetValueToInitial() As String
        Dim aTemp() As String = (sInitialValue + ";").Split(";"c)
        TextBox_ZIP.Text = aTemp(0)
        TextBox_Place.Text = aTemp(1)
        ' A reset that changes only the town raises no zip TextChanged, so without this call the
        ' old coloring would remain.
        UpdateTextBoxBackColor()
        Return sInitialValue
    End Function

    Public Sub SetInitialValue(ByVal sValue As String)
        ' Nothing or "" keeps the boxes' current pair as the initial value instead of clearing
        ' them.
        If sValue = Nothing Then
            sInitialValue = TextBox_ZIP.Text + ";" + TextBox_Place.Text
        Else
            sInitialValue = sValue
        End If
        ' Appending ';' ensures a second element exists, so an initial value without a separator
        ' fills the zip box and empties the town.
        Dim aTemp() As String = (sInitialValue + ";").Split(";"c)
        TextBox_ZIP.Text = aTemp(0)
        TextBox_Place.Text = aTemp(1)
    End Sub

    ''' <summary>
    ''' While mandatory, Cancel keeps focus in place, so an empty zip or town blocks leaving the
    ''' control; moving between its two boxes stays free.
    ''' </summary>
    Private Sub ZIPPlaceIO_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Validating
        If bMandatoryField Then
            If TextBox_ZIP.Text = "" Or TextBox_Place.Text = "" Then
                UpdateTextBoxBackColor(True)
                e.Cancel = True
            End If
        End If
    End Sub

End Class

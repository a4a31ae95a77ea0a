''' <summary>
''' Example: a form with a TextDataIO and a ZIPPlaceIO that writes their values to standard output
''' as they change.
''' </summary>
Module Program
    Sub Main()
        Dim form As New Form With {.Text = "PELSALIA.ControlsLib example", .ClientSize = New Size(330, 80)}
        Dim amount As New TextDataIO With {.LabelText = "Amount", .MandatoryField = True, .Location = New Point(10, 10)}
        Dim place As New ZIPPlaceIO With {.LabelText = "Zip / town", .Location = New Point(10, 45)}
        AddHandler amount.ValueTextChanged, Sub() Console.WriteLine("Amount: " & amount.ValueText & " = " & amount.ValueNumber)
        AddHandler place.ZipCodeChanged, Sub() Console.WriteLine("Zip / town: " & place.ValueText)
        form.Controls.Add(amount)
        form.Controls.Add(place)
        Application.Run(form)
    End Sub
End Module

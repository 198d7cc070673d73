''' <summary>
''' A NumericUpDown that shows as many decimals as its value holds, so 0.05 reads 0.05 while
''' DecimalPlaces is 0 in the designer.
''' </summary>
Public Class ExNumericUpDown
    Inherits NumericUpDown

    Protected Overrides Sub OnValueChanged(e As EventArgs)
        ' The scale of a Decimal sits in bits 16 to 23 of its flags word.
        DecimalPlaces = (Decimal.GetBits(Value)(3) >> 16) And &HFF
        MyBase.OnValueChanged(e)
    End Sub

    Protected Overrides Sub UpdateEditText()
        MyBase.UpdateEditText()
        ' Mono clears ChangingText only when the text it writes differs, so the next keystroke was not taken as an edit.
        ChangingText = False
    End Sub
End Class

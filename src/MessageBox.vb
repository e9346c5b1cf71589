''' <summary>
''' The program's own message box: New_Project fills LabelText, Label4 and ErrorCode before it
''' shows it.
''' </summary>
Public Class MessageBox
End Class

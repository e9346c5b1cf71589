''' <summary>
''' Tells what the program's error codes mean; Form1 opens it on TabItem1.
''' </summary>
Public Class Help
End Class

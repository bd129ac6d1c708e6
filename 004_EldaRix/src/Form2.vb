''' <summary>
''' Declares the class Form2; this part adds no members of its own.
''' </summary>
Public Class Form2

End Class

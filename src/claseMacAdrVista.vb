''' <summary>
''' Declares the public type claseMacAdrVista with no fields or methods.
''' </summary>
Public Class claseMacAdrVista
End Class

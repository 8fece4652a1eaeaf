''' <summary>
''' Declares the public type claseMacAdr with no fields or methods.
''' </summary>
Public Class claseMacAdr
End Class

' Stand-in for the maker's ControlTextBoxString DLL (its string text box control is not
' available here): a plain TextBox; the program's designer code only sets ordinary properties.

Namespace ControlTextBoxString

    Public Class clase_TextBoxString
        Inherits System.Windows.Forms.TextBox
    End Class

End Namespace

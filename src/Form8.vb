''' <summary>
''' Form13.Button1301 (hidden and disabled in the designer) creates and shows this form.
''' </summary>
Public Class Form8
    Inherits System.Windows.Forms.Form
End Class

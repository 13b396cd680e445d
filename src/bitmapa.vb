''' <summary>
''' Only the hidden menu "Bitmapa" would show this form, and nothing uses any of its members.
''' </summary>
Public Class bitmapa
    Inherits System.Windows.Forms.Form
End Class

''' <summary>
''' Declares a Windows Forms window class that adds no members of its own.
''' </summary>
Public Class frmThemSinhVien
    Inherits System.Windows.Forms.Form

End Class

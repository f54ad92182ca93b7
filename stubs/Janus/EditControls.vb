' Stand-in for Janus.Windows.EditControls (Janus Systems' edit controls): UIButton and UIGroupBox
' as frmHienThiTruong's designer uses them (Image, Enabled, Click, Controls, colours). They build
' on the WinForms Button and GroupBox, which already do everything the form asks of them.
Namespace Janus.Windows.EditControls

    ' Push button with an image (cmdUp/cmdDown of frmHienThiTruong).
    Public Class UIButton
        Inherits System.Windows.Forms.Button
    End Class

    ' Framed box with a caption that holds other controls.
    Public Class UIGroupBox
        Inherits System.Windows.Forms.GroupBox
    End Class

End Namespace

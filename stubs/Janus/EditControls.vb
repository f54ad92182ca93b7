' Stand-in for Janus.Windows.EditControls (Janus Systems' edit controls): UIButton and UIGroupBox
' as frmHienThiTruong's designer uses them (Image, Enabled, Click, Controls, colours, BeginInit/EndInit). They build
' on the WinForms Button and GroupBox, which already do everything the form asks of them.
Namespace Janus.Windows.EditControls

    ' Push button with an image (cmdUp/cmdDown of frmHienThiTruong).
    Public Class UIButton
        Inherits System.Windows.Forms.Button
    End Class

    ' Framed box with a caption that holds other controls.
    Public Class UIGroupBox
        Inherits System.Windows.Forms.GroupBox
        Implements System.ComponentModel.ISupportInitialize

        ' The designer brackets its settings with these; a GroupBox needs nothing done.
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BangDiemSinhVien
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BangDiemSinhVien))
        Me.lblXep_loai_hoc_tap10 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblXep_hang_hoc_luc = New System.Windows.Forms.Label
        Me.lblTBCHT10 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblSo_mon_thi_lai = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.lblTBC_tich_luy = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.grdViewDiem = New System.Windows.Forms.DataGridView
        Me.Xep_loai_tn = New System.Windows.Forms.Label
        Me.lblSo_mon_hoc_lai = New System.Windows.Forms.Label
        Me.lblTBCHT4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.lblSo_tin_chi_tich_luy = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.lblXep_loai_hoc_tap4 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        CType(Me.grdViewDiem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblXep_loai_hoc_tap10
        '
        Me.lblXep_loai_hoc_tap10.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblXep_loai_hoc_tap10, "lblXep_loai_hoc_tap10")
        Me.lblXep_loai_hoc_tap10.Name = "lblXep_loai_hoc_tap10"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'lblXep_hang_hoc_luc
        '
        resources.ApplyResources(Me.lblXep_hang_hoc_luc, "lblXep_hang_hoc_luc")
        Me.lblXep_hang_hoc_luc.BackColor = System.Drawing.Color.Transparent
        Me.lblXep_hang_hoc_luc.Name = "lblXep_hang_hoc_luc"
        '
        'lblTBCHT10
        '
        Me.lblTBCHT10.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblTBCHT10, "lblTBCHT10")
        Me.lblTBCHT10.Name = "lblTBCHT10"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Name = "Label7"
        '
        'lblSo_mon_thi_lai
        '
        resources.ApplyResources(Me.lblSo_mon_thi_lai, "lblSo_mon_thi_lai")
        Me.lblSo_mon_thi_lai.BackColor = System.Drawing.Color.Transparent
        Me.lblSo_mon_thi_lai.Name = "lblSo_mon_thi_lai"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Name = "Label10"
        '
        'lblTBC_tich_luy
        '
        resources.ApplyResources(Me.lblTBC_tich_luy, "lblTBC_tich_luy")
        Me.lblTBC_tich_luy.BackColor = System.Drawing.Color.Transparent
        Me.lblTBC_tich_luy.Name = "lblTBC_tich_luy"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Name = "Label1"
        '
        'grdViewDiem
        '
        Me.grdViewDiem.AllowUserToAddRows = False
        Me.grdViewDiem.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdViewDiem, "grdViewDiem")
        Me.grdViewDiem.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewDiem.Name = "grdViewDiem"
        Me.grdViewDiem.RowHeadersVisible = False
        '
        'Xep_loai_tn
        '
        resources.ApplyResources(Me.Xep_loai_tn, "Xep_loai_tn")
        Me.Xep_loai_tn.BackColor = System.Drawing.Color.Transparent
        Me.Xep_loai_tn.Name = "Xep_loai_tn"
        '
        'lblSo_mon_hoc_lai
        '
        Me.lblSo_mon_hoc_lai.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblSo_mon_hoc_lai, "lblSo_mon_hoc_lai")
        Me.lblSo_mon_hoc_lai.Name = "lblSo_mon_hoc_lai"
        '
        'lblTBCHT4
        '
        Me.lblTBCHT4.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblTBCHT4, "lblTBCHT4")
        Me.lblTBCHT4.Name = "lblTBCHT4"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'lblSo_tin_chi_tich_luy
        '
        Me.lblSo_tin_chi_tich_luy.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblSo_tin_chi_tich_luy, "lblSo_tin_chi_tich_luy")
        Me.lblSo_tin_chi_tich_luy.Name = "lblSo_tin_chi_tich_luy"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'lblXep_loai_hoc_tap4
        '
        Me.lblXep_loai_hoc_tap4.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblXep_loai_hoc_tap4, "lblXep_loai_hoc_tap4")
        Me.lblXep_loai_hoc_tap4.Name = "lblXep_loai_hoc_tap4"
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'BangDiemSinhVien
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblXep_loai_hoc_tap4)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.lblSo_mon_hoc_lai)
        Me.Controls.Add(Me.lblTBCHT4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.lblSo_tin_chi_tich_luy)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.lblXep_loai_hoc_tap10)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lblXep_hang_hoc_luc)
        Me.Controls.Add(Me.lblTBCHT10)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lblSo_mon_thi_lai)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.lblTBC_tich_luy)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.grdViewDiem)
        Me.Controls.Add(Me.Xep_loai_tn)
        Me.Name = "BangDiemSinhVien"
        CType(Me.grdViewDiem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblXep_loai_hoc_tap10 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblXep_hang_hoc_luc As System.Windows.Forms.Label
    Friend WithEvents lblTBCHT10 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblSo_mon_thi_lai As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblTBC_tich_luy As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents grdViewDiem As System.Windows.Forms.DataGridView
    Friend WithEvents Xep_loai_tn As System.Windows.Forms.Label
    Friend WithEvents lblSo_mon_hoc_lai As System.Windows.Forms.Label
    Friend WithEvents lblTBCHT4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblSo_tin_chi_tich_luy As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblXep_loai_hoc_tap4 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label

End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmThongTinXetTuyen
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.cmdExportExcel = New System.Windows.Forms.ToolStripButton
        Me.cmdClose = New System.Windows.Forms.ToolStripButton
        Me.grdThongTinXetTuyen = New System.Windows.Forms.DataGridView
        Me.Nam_tuyen_sinh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten_he = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Chuyen_nganh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Hinh_thuc_xet_tuyen = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Tong_diem = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ToolStrip1.SuspendLayout()
        CType(Me.grdThongTinXetTuyen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdExportExcel, Me.cmdClose})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip1.Size = New System.Drawing.Size(933, 27)
        Me.ToolStrip1.TabIndex = 25
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'cmdExportExcel
        '
        Me.cmdExportExcel.Image = My.Resources.Resources.excel
        Me.cmdExportExcel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdExportExcel.Name = "cmdExportExcel"
        Me.cmdExportExcel.Size = New System.Drawing.Size(96, 24)
        Me.cmdExportExcel.Text = "Xuất excel"
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        Me.cmdClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(69, 24)
        Me.cmdClose.Text = "Thoát"
        '
        'grdThongTinXetTuyen
        '
        Me.grdThongTinXetTuyen.AllowUserToAddRows = False
        Me.grdThongTinXetTuyen.AllowUserToDeleteRows = False
        Me.grdThongTinXetTuyen.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdThongTinXetTuyen.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdThongTinXetTuyen.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdThongTinXetTuyen.ColumnHeadersHeight = 40
        Me.grdThongTinXetTuyen.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Nam_tuyen_sinh, Me.Ten_he, Me.Chuyen_nganh, Me.Hinh_thuc_xet_tuyen, Me.Tong_diem})
        Me.grdThongTinXetTuyen.Location = New System.Drawing.Point(0, 47)
        Me.grdThongTinXetTuyen.Name = "grdThongTinXetTuyen"
        Me.grdThongTinXetTuyen.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdThongTinXetTuyen.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.grdThongTinXetTuyen.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        Me.grdThongTinXetTuyen.Size = New System.Drawing.Size(933, 507)
        Me.grdThongTinXetTuyen.TabIndex = 26
        '
        'Nam_tuyen_sinh
        '
        Me.Nam_tuyen_sinh.DataPropertyName = "Nam_tuyen_sinh"
        Me.Nam_tuyen_sinh.HeaderText = "Năm tuyển sinh"
        Me.Nam_tuyen_sinh.MinimumWidth = 150
        Me.Nam_tuyen_sinh.Name = "Nam_tuyen_sinh"
        Me.Nam_tuyen_sinh.ReadOnly = True
        Me.Nam_tuyen_sinh.Width = 150
        '
        'Ten_he
        '
        Me.Ten_he.DataPropertyName = "Ten_he"
        Me.Ten_he.HeaderText = "Hệ đào tạo"
        Me.Ten_he.MinimumWidth = 200
        Me.Ten_he.Name = "Ten_he"
        Me.Ten_he.ReadOnly = True
        Me.Ten_he.Width = 200
        '
        'Chuyen_nganh
        '
        Me.Chuyen_nganh.DataPropertyName = "Chuyen_nganh"
        Me.Chuyen_nganh.HeaderText = "Chuyên ngành đào tạo"
        Me.Chuyen_nganh.MinimumWidth = 250
        Me.Chuyen_nganh.Name = "Chuyen_nganh"
        Me.Chuyen_nganh.ReadOnly = True
        Me.Chuyen_nganh.Width = 250
        '
        'Hinh_thuc_xet_tuyen
        '
        Me.Hinh_thuc_xet_tuyen.DataPropertyName = "Hinh_thuc_xet_tuyen"
        Me.Hinh_thuc_xet_tuyen.HeaderText = "Hình thức xét tuyển"
        Me.Hinh_thuc_xet_tuyen.MinimumWidth = 250
        Me.Hinh_thuc_xet_tuyen.Name = "Hinh_thuc_xet_tuyen"
        Me.Hinh_thuc_xet_tuyen.ReadOnly = True
        Me.Hinh_thuc_xet_tuyen.Width = 250
        '
        'Tong_diem
        '
        Me.Tong_diem.DataPropertyName = "Tong_diem"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Tong_diem.DefaultCellStyle = DataGridViewCellStyle3
        Me.Tong_diem.HeaderText = "Tổng điểm"
        Me.Tong_diem.MinimumWidth = 100
        Me.Tong_diem.Name = "Tong_diem"
        Me.Tong_diem.ReadOnly = True
        '
        'frmThongTinXetTuyen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(933, 554)
        Me.Controls.Add(Me.grdThongTinXetTuyen)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmThongTinXetTuyen"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Thông tin xét tuyển"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.grdThongTinXetTuyen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdExportExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents grdThongTinXetTuyen As System.Windows.Forms.DataGridView
    Friend WithEvents Nam_tuyen_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_he As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Chuyen_nganh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Hinh_thuc_xet_tuyen As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tong_diem As System.Windows.Forms.DataGridViewTextBoxColumn
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmXemHoSoMinhChung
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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.imgHoSoMinhChung = New System.Windows.Forms.PictureBox()
        Me.grdViewFileUpload = New System.Windows.Forms.DataGridView()
        Me.Ten_Giay_to = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.STT_anh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.imgHoSoMinhChung, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdViewFileUpload, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'imgHoSoMinhChung
        '
        Me.imgHoSoMinhChung.Location = New System.Drawing.Point(306, 0)
        Me.imgHoSoMinhChung.Name = "imgHoSoMinhChung"
        Me.imgHoSoMinhChung.Size = New System.Drawing.Size(921, 720)
        Me.imgHoSoMinhChung.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgHoSoMinhChung.TabIndex = 0
        Me.imgHoSoMinhChung.TabStop = False
        '
        'grdViewFileUpload
        '
        Me.grdViewFileUpload.AllowUserToAddRows = False
        Me.grdViewFileUpload.AllowUserToDeleteRows = False
        Me.grdViewFileUpload.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grdViewFileUpload.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdViewFileUpload.ColumnHeadersHeight = 30
        Me.grdViewFileUpload.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Ten_Giay_to, Me.STT_anh})
        Me.grdViewFileUpload.Location = New System.Drawing.Point(-1, 0)
        Me.grdViewFileUpload.Name = "grdViewFileUpload"
        Me.grdViewFileUpload.RowHeadersVisible = False
        Me.grdViewFileUpload.Size = New System.Drawing.Size(301, 720)
        Me.grdViewFileUpload.TabIndex = 85
        '
        'Ten_Giay_to
        '
        Me.Ten_Giay_to.DataPropertyName = "Ten_Giay_to"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Ten_Giay_to.DefaultCellStyle = DataGridViewCellStyle3
        Me.Ten_Giay_to.HeaderText = "Loại giấy tờ"
        Me.Ten_Giay_to.MinimumWidth = 100
        Me.Ten_Giay_to.Name = "Ten_Giay_to"
        Me.Ten_Giay_to.ReadOnly = True
        Me.Ten_Giay_to.Width = 230
        '
        'STT_anh
        '
        Me.STT_anh.DataPropertyName = "STT_anh"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.STT_anh.DefaultCellStyle = DataGridViewCellStyle4
        Me.STT_anh.HeaderText = "Ảnh"
        Me.STT_anh.Name = "STT_anh"
        Me.STT_anh.ReadOnly = True
        Me.STT_anh.Width = 50
        '
        'frmXemHoSoMinhChung
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1228, 718)
        Me.Controls.Add(Me.grdViewFileUpload)
        Me.Controls.Add(Me.imgHoSoMinhChung)
        Me.Name = "frmXemHoSoMinhChung"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Xem file hồ sơ minh chứng"
        CType(Me.imgHoSoMinhChung, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdViewFileUpload, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents imgHoSoMinhChung As System.Windows.Forms.PictureBox
    Friend WithEvents grdViewFileUpload As System.Windows.Forms.DataGridView
    Friend WithEvents Ten_Giay_to As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents STT_anh As System.Windows.Forms.DataGridViewTextBoxColumn
End Class

' Declares part of a designer-generated partial form: the form's data grid columns, with text
' columns for values and notes and check-box columns for yes/no flags, plus private table fields
' that the rest of the class shares.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmNhatKyDiemDanhLop
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers elsewhere in the class attach to these columns through Handles
    ''' clauses.
    ''' </summary>
    Friend WithEvents Si_so_di_hoc_dd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Si_so_di_hoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tong_so_tiet As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_tiet_day As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tong_so_tiet_da_giang_day As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_phut_that_thoat As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Check-box columns show their cells as check boxes rather than text.
    ''' </summary>
    Friend WithEvents Khong_thoat_lop As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Khong_ghi_hinh As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Nghi_hoc As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Hoc_bu As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Khong_bat_cam As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Ghi_chu As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' CreateUserName, CreateDate, ModifyUserName and ModifyDate are plain text columns.
    ''' </summary>
    Friend WithEvents CreateUserName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CreateDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ModifyUserName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ModifyDate As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' The As clause covers all three names, so each is a DataTable, and each stays Nothing until
    ''' assigned.
    ''' </summary>
    Private mdtGiaoVien, mdtMonHoc, mdtBoMon As DataTable

End Class

' Fills and resets the drop-down filters of two panels on this form, one for searching and one for
' printing. Each loader builds business-layer objects, fetches a DataTable per lookup and passes
' it to mdlCommon.FillCombo. As a result, both panels offer training systems, admission years and
' majors from the same sources.
Imports GarviLin.BLL.Business
Imports GarviLin.Entity
Partial Public Class frmTuyenSinhHoSoXetTuyenEVRIMEX
    Inherits System.Windows.Forms.Form

    Public WithEvents cmdSeach As System.Windows.Forms.ToolStripButton
    Public WithEvents cmdTinhDiemToHop As System.Windows.Forms.ToolStripButton

#Region "shared functions"

    Private Sub TuyBienTheoDonViSuDung()
        Select Case gDon_vi_su_dung
            Case ""
            Case Else

        End Select
    End Sub

    Private Sub LoadCombos() '--Tìm kiếm
        Dim objDanhMuc_BLL As New DanhMuc_BLL
        Dim dtbDanhMuc As New DataTable

        '----- Hệ đào tạo
        Dim objLop_BLL As New Lop_BLL(gobjUser.dsID_lop_sql)
        ' Lop_BLL is built with the user's dsID_lop_sql, so this training-system list may depend
        ' on the logged-in user.
        dtbDanhMuc = objLop_BLL.He_dao_tao
        mdlCommon.FillCombo(cmbID_he, dtbDanhMuc)

        '----- Năm tuyển sinh
        Dim objHSTuyenSinh_BLL As New HoSoTuyenSinh_BLL
        Dim dtbNam_tuyen_sinh As New DataTable
        ' Admission years come from the stored records through GET_LIST_YEAR, not from a fixed
        ' range.
        dtbNam_tuyen_sinh = objHSTuyenSinh_BLL.GET_LIST_YEAR()
        mdlCommon.FillCombo(cmbNam_tuyen_sinh, dtbNam_tuyen_sinh)

        '----- ngành 
        dtbDanhMuc = objDanhMuc_BLL.DanhMuc_Load("svNganh", "ID_nganh", "Ten_nganh")
        mdlCommon.FillCombo(cmbID_nganh, dtbDanhMuc)
    End Sub

    Private Sub LoadCombos_print() 'in
        Dim objDanhMuc_BLL As New DanhMuc_BLL
        Dim dtbDanhMuc As New DataTable

        '----- Hệ đào tạo
        Dim objLop_BLL As New Lop_BLL(gobjUser.dsID_lop_sql)
        dtbDanhMuc = objLop_BLL.He_dao_tao
        mdlCommon.FillCombo(cmbID_he1, dtbDanhMuc)

        '----- Năm tuyển sinh
        Dim objHSTuyenSinh_BLL As New HoSoTuyenSinh_BLL
        Dim dtbNam_tuyen_sinh As New DataTable
        dtbNam_tuyen_sinh = objHSTuyenSinh_BLL.GET_LIST_YEAR()
        mdlCommon.FillCombo(cmbNam_tuyen_sinh1, dtbNam_tuyen_sinh)

        '----- Nguồn tuyển sinh
        dtbDanhMuc = objDanhMuc_BLL.DanhMuc_Load("svNguonTuyenSinh", "ID_nguon_tuyen_sinh", "Nguon_tuyen_sinh")

        '----- ngành học 
        dtbDanhMuc = objDanhMuc_BLL.DanhMuc_Load("svNganh", "ID_nganh", "Ten_nganh")
        ' In the print panel, the major list fills the combo named cmbID_chuyen_nganh1.
        mdlCommon.FillCombo(cmbID_chuyen_nganh1, dtbDanhMuc)
    End Sub

    Private Sub Clear_selected_item() ' Clear textbox ở tìm kiếm
        ' Only the training-system choice and the threshold text are reset; the year and major
        ' selections keep their values.
        cmbID_he.SelectedItem = Nothing
        txtPhan_tram_chi_tieu_vuot_can_tren.Text = ""
    End Sub

    Private Sub Clear_selected_print()
        ' The print-panel year combo is not reset here.
        cmbID_he1.SelectedItem = Nothing
        cmbID_chuyen_nganh1.SelectedItem = Nothing
    End Sub

#End Region
End Class

''' <summary>
''' Records which dormitory room a student lives in and from which date, either as a new stay or by
''' editing an existing one. The caller passes the student's record to the constructor and sets Edit
''' before showing the form. Load fills the building and room lists and, in edit mode, preselects
''' the saved values. Changing the building or floor narrows the room list through a row filter on a
''' room view that is loaded once per form. Save validates the inputs, writes the record through the
''' business layer, logs the change and closes the form.
''' </summary>
Public Class frmNoiTru
    Dim mID_sv As Integer = 0
    Dim mHo_ten As String = ""
    Private mNoiNgoaiTru As New GarviLin.Entity.Entity.NoiNgoaiTru
    Private clsNoiNgoaiTru As New GarviLin.BLL.Business.NoiNgoaiTru_BLL
    ''' <summary>
    ''' Loaded once when the form is built. Every building or floor change rewrites its RowFilter in
    ''' place, so the filter from the last change stays on it.
    ''' </summary>
    Private dvPhongKTX As DataView = clsNoiNgoaiTru.Load_PhongKyTucXa.DefaultView
    Dim Loaded As Boolean = False
    ''' <summary>
    ''' Read in Load and on save, so the caller must set it before the form is shown. It decides
    ''' between updating the passed record and inserting a new stay.
    ''' </summary>
    Public Edit As Boolean = False
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Copies the student's id and name out of the record so Load and save can use them. The
    ''' parameterless constructor leaves an empty record and an id of 0.
    ''' </summary>
    Public Sub New(ByVal aNoiNgoaiTru As GarviLin.Entity.Entity.NoiNgoaiTru)
        MyBase.New()
        mNoiNgoaiTru = aNoiNgoaiTru
        mID_sv = aNoiNgoaiTru.ID_sv
        mHo_ten = aNoiNgoaiTru.Ho_ten
        InitializeComponent()
    End Sub

    Private Sub frmNoiTru_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            lblTen.Text = "Mã Sinh Viên : " & mNoiNgoaiTru.Ma_sv & ", Họ và Tên : " & mHo_ten

            Fill_combo()
            SetQuyenTruyCap(cmdSave, Nothing, Nothing, Nothing)
            ' Loaded is set only after Fill_combo, so filling the combos does not trigger room
            ' filtering. The edit values below are set after it, so setting the building does
            ' refilter the rooms; the building is set first, so the refill keeps the saved room.
            Loaded = True
            If Edit Then
                cmbToa_nha.SelectedValue = mNoiNgoaiTru.ID_nha_KTX
                cmbSo_phong.SelectedValue = mNoiNgoaiTru.ID_phong_ktx
                txtGhi_chu.Text = mNoiNgoaiTru.Ghi_chu
                ' A student with no residence yet has no start date: the picker stays unchecked.
                If mNoiNgoaiTru.Tu_ngay <> Nothing Then
                    dtmTu_ngay.Checked = True
                    dtmTu_ngay.Value = mNoiNgoaiTru.Tu_ngay
                End If

            End If
        Catch ex As Exception
            Throw ex
        End Try


    End Sub

    
    Private Sub frmNoiTru_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim rect As Rectangle = New Rectangle(0, 0, Me.Width, Me.Height)
        ' An angle of 90 degrees runs the gradient from top to bottom across the whole form, and
        ' the brush is disposed after each paint.
        Dim b As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(rect, gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(b, 0, 0, Me.Width, Me.Height)
        b.Dispose()
    End Sub


    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            Dim Noi_dung As String
            If Edit Then
                ''Lưu nhật ký
                Noi_dung = "Sửa nội trú sinh viên:" & mNoiNgoaiTru.Ma_sv & " - Nội dung cũ: Số phòng " & mNoiNgoaiTru.So_phong_KTX & "," & mNoiNgoaiTru.Tu_ngay
                If Not Check_Inputvalues() Then Exit Sub
                mNoiNgoaiTru.ID_phong_ktx = cmbSo_phong.SelectedValue
                mNoiNgoaiTru.ID_nha_KTX = cmbToa_nha.SelectedValue
                ' The floor is taken from the combo's text, not from a selected value.
                mNoiNgoaiTru.ID_tang = cmbTang.Text
                mNoiNgoaiTru.Trang_thai = 0
                If Not txtGhi_chu.Text.Trim = "" Then mNoiNgoaiTru.Ghi_chu = txtGhi_chu.Text.Trim
                mNoiNgoaiTru.Tu_ngay = dtmTu_ngay.Value
                
                ' The student id and the new start date are passed along with the record itself.
                clsNoiNgoaiTru.Update_NoiNgoaiTru(mNoiNgoaiTru, mNoiNgoaiTru.ID_sv, mNoiNgoaiTru.Tu_ngay)
                ''Lưu nhật ký
                SaveLog(mdlEnumNConst.LoaiSuKien.Sua, Noi_dung)
            Else
                If Not Check_Inputvalues() Then Exit Sub
                mNoiNgoaiTru.ID_phong_ktx = cmbSo_phong.SelectedValue
                mNoiNgoaiTru.Trang_thai = 0
                If Not txtGhi_chu.Text.Trim = "" Then mNoiNgoaiTru.Ghi_chu = txtGhi_chu.Text.Trim
                mNoiNgoaiTru.Tu_ngay = dtmTu_ngay.Value
                ' When the student already has a stay, the old one gets an end date equal to the
                ' new start date, and all of the student's rows are set to status 0 before the new
                ' row is inserted.
                If clsNoiNgoaiTru.CheckExist_svNoiNgoaiTru(mID_sv) Then
                    clsNoiNgoaiTru.Update_NoiNgoaiTru_DenNgay(mID_sv, dtmTu_ngay.Value) 'Đánh dấu cũ là không còn trọ ở đây nữa
                    clsNoiNgoaiTru.Update_NoiNgoaiTru_TrangThaiAll(mID_sv, 0) 'Đánh dấu cũ là không còn trọ ở đây nữa
                End If
                clsNoiNgoaiTru.Insert_NoiTru(mNoiNgoaiTru)
                ''Lưu nhật ký
                Noi_dung = "Xóa nội trú sinh viên:" & mNoiNgoaiTru.Ma_sv & " - Nội dung cũ: Số phòng " & mNoiNgoaiTru.So_phong_KTX & "," & mNoiNgoaiTru.Tu_ngay
                SaveLog(mdlEnumNConst.LoaiSuKien.Xoa_Tat_ca, Noi_dung)
            End If
            Me.Close()
        Catch ex As Exception
            Throw ex

        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmbToa_nha_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbToa_nha.SelectedIndexChanged, cmbTang.SelectedIndexChanged
        Try
            ' Ignores the events raised while Fill_combo loads the lists.
            If Not Loaded Then Exit Sub
            Dim clsDanhMuc As New GarviLin.BLL.Business.DanhMuc_BLL
            Dim strFilter As String = ""
            ' dv refers to the same view as dvPhongKTX, not a copy.
            Dim dv As DataView = dvPhongKTX
            ' Building 3 with floor 2 gives "ID_nha_ktx = 3 AND ID_tang = 2", and floor 2 alone
            ' gives "ID_Tang = 2". With both blank the filter is empty and every room shows.
            If cmbToa_nha.Text.Trim <> "" Then
                strFilter &= "ID_nha_ktx = " & cmbToa_nha.SelectedValue
            End If
            If strFilter = "" Then
                If cmbTang.Text.Trim <> "" Then
                    strFilter &= "ID_Tang = " & cmbTang.Text
                End If
            Else
                If cmbTang.Text.Trim <> "" Then
                    strFilter &= " AND ID_tang = " & cmbTang.Text
                End If
            End If
            dv.RowFilter = strFilter
            FillCombo(cmbSo_phong, dv)
        Catch ex As Exception
            Throw ex

        End Try
    End Sub
    Private Sub Fill_combo()
        Dim clsDanhMuc As New GarviLin.BLL.Business.DanhMuc_BLL
        ' Buildings and rooms are loaded here as full catalog lists, and this method does not fill
        ' the floor combo. The room list is narrowed only after Loaded is set.
        Dim dv As DataView = clsDanhMuc.DanhMuc_Load("svToaNhaKyTucXa", "ID_nha_KTX", "Ten_nha").DefaultView
        FillCombo(cmbToa_nha, dv)
        dv = clsDanhMuc.DanhMuc_Load("svPhongKyTucXa", "ID_phong_ktx", "So_phong_ktx").DefaultView
        FillCombo(cmbSo_phong, dv)
    End Sub
    ''' <summary>
    ''' Checks run in order and stop at the first failure, which shows a message and returns False.
    ''' The save then exits without writing anything.
    ''' </summary>
    Private Function Check_Inputvalues() As Boolean
        Try
            If Not dtmTu_ngay.Checked Then
                Thongbao("Bạn phải chọn từ ngày đã !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Return False
            End If
            ' Only for a new stay: a stay already recorded for this student on the chosen date
            ' blocks the save. Edit mode skips this check.
            If dtmTu_ngay.Checked And Not Edit Then
                If clsNoiNgoaiTru.CheckExist_svNoiNgoaiTru(mID_sv, dtmTu_ngay.Value) Then
                    Thongbao("Bạn phải chọn từ ngày sau muộn hơn !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Return False
                End If
            End If
            ' Building, floor and room are checked by their displayed text only, not by their
            ' selected values.
            If cmbToa_nha.Text.Trim = "" Then
                Thongbao("Bạn phải chọn tòa nhà đã !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Return False
            End If
            If cmbTang.Text.Trim = "" Then
                Thongbao("Bạn phải chọn tầng đã !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Return False
            End If
            If cmbSo_phong.Text.Trim = "" Then
                Thongbao("Bạn phải chọn phòng đã !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Return False
            End If
            Return True
        Catch ex As Exception
            Throw ex
        End Try

    End Function

End Class

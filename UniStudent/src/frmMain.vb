' Main MDI window of the UniStudent module. On load it checks the version and logs the user in,
' either automatically from a command-line argument or through a login dialog. It then builds
' menus and tree views from the user's permissions and reads system parameters into shared
' globals. Double-clicking a tree node or clicking a menu item passes the function ID stored in
' the item's Tag to Show_form. Show_form maps that ID to a child form, and FormSelected opens it
' or reuses an open one, logging each new opening. MdiChildActivate keeps the global gFunctionID
' in step with the active child, and F1 help uses it to pick the help topic.
Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Entity
Imports System.Globalization
Imports System.Threading
Imports GarviLin.MarkCore
Imports GarviLin.UniLibrary.Entity
Imports GarviLin.UniLibrary
Public Class frmMain
    ''' <summary>
    ''' Becomes True only after the post-login setup in frmMain_Load has finished.
    ''' </summary>
    Dim Loader As Boolean = False
    ''' <summary>
    ''' Code returned by QuyCheDaoTao.Check_QuyChe, stored by Doc_tham_so_he_thong; Show_form
    ''' compares it for function 259 to choose between two report forms, and it stays empty until
    ''' login succeeds.
    ''' </summary>
    Dim Quy_che As String = ""
    ''' <summary>
    ''' Fills the globals gDon_vi_su_dung and gTen_truong from the parameter table for gID_ph;
    ''' FormSelected copies both into every usage log, and Show_form uses gDon_vi_su_dung to choose
    ''' form variants.
    ''' </summary>
    Private Sub Doc_tham_so_he_thong()
        Dim objBLL As New ThamSoHeThong_BLL
        Dim objQuyChe As New QuyCheDaoTao
        'Quy chế đào tạo
        Dim dvthamso As DataView = objBLL.Load_ThamSoHeThong(gID_ph).DefaultView
        gDon_vi_su_dung = objBLL.Doc_tham_so(dvthamso, "Don_vi_su_dung")
        gTen_truong = objBLL.Doc_tham_so(dvthamso, "Ten_truong")
        Quy_che = objQuyChe.Check_QuyChe()

    End Sub

    ''' <summary>
    ''' Reads LangDefault from the INI file next to the executable: 1 selects Japanese with
    ''' gLang_tran True, 2 selects French with gLang_tran False, and any other value leaves the
    ''' thread culture and gLanguage as they were; then re-applies form resources in gLanguage.
    ''' </summary>
    Private Sub ThietLapNgonNgu()
        ' The INI path is the executable's folder, lowered in case, joined with the fixed file
        ' name.
        Dim exePathName As String = IO.Path.GetDirectoryName(Application.ExecutablePath).ToLower & "\EvreniaSetup.ini"
        Dim INI As New IniFile(exePathName)
        Dim langDefault As Integer = CInt(INI.ReadValue("EVRENIA_LANG", "LangDefault"))
        If (langDefault = 1) Then
            Thread.CurrentThread.CurrentUICulture = New CultureInfo("ja-JP")
            gLanguage = "ja-JP"
            gLang_tran = True
        ElseIf (langDefault = 2) Then
            Thread.CurrentThread.CurrentUICulture = New CultureInfo("fr")
            gLanguage = "fr"
            gLang_tran = False
        End If
        ' ComponentResourceManager applies each resource by the control's Name, so only items
        ' whose Name has entries in frmMain's resources get localized text.
        Dim frmresources = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))

        Dim x As Integer

        ' Only top-level menu items, the help submenu and the panels are re-localized; the
        ' submenus that Load_chuc_nang fills take their captions from permission names instead.
        For x = 0 To MenuStrip1.Items.Count - 1
            ' Change the language here
            frmresources.ApplyResources(MenuStrip1.Items(x), MenuStrip1.Items(x).Name, New CultureInfo(gLanguage))
        Next

        For j As Integer = 0 To mnuTroGiup.DropDownItems.Count - 1
            frmresources.ApplyResources(mnuTroGiup.DropDownItems(j), mnuTroGiup.DropDownItems(j).Name, New CultureInfo(gLanguage))
        Next


        ' Each panel of uiUniStudent receives its caption for the chosen culture in the same way.
        For k As Integer = 0 To uiUniStudent.Panels.Count - 1
            frmresources.ApplyResources(uiUniStudent.Panels(k), uiUniStudent.Panels(k).Name, New CultureInfo(gLanguage))
        Next


    End Sub

    ''' <summary>
    ''' Matches open children by Name, not by instance, so a freshly built form of an already-open
    ''' type is detected; the existing child is brought forward with Select and True is returned.
    ''' </summary>
    Private Function CheckFormExist(ByVal frm As Form) As Boolean
        For Each f As Form In Me.MdiChildren
            If f.Name = frm.Name Then
                f.Select()
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Opens a child only when no child with the same Name is open; reopening an existing form
    ''' neither creates a new window nor writes a log entry.
    ''' </summary>
    Private Sub FormSelected(ByVal frm As Form, ByVal FunctionID As String)

        If Not (CheckFormExist(frm)) Then
            frm.MdiParent = Me
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.WindowState = FormWindowState.Maximized
            ' The caption is read for the log after Show, so any change the child makes to Text
            ' while loading is included in Ten_chuc_nang.
            frm.Show()
            Dim objLogNguoiDung As New LogNguoiDung
            Dim postLog As New PushNotification()
            objLogNguoiDung.Ma_truong = gDon_vi_su_dung
            objLogNguoiDung.Ten_truong = gTen_truong
            objLogNguoiDung.Phan_he = "UniStudent"
            objLogNguoiDung.Ma_chuc_nang = FunctionID
            objLogNguoiDung.Ten_chuc_nang = frm.Text
            objLogNguoiDung.Ten_nguoi_dung = gobjUser.UserName
            objLogNguoiDung.Ho_ten_nguoi_dung = gobjUser.FullName
            objLogNguoiDung.Ten_don_vi = gobjUser.Phong_ban
            ' One log record is posted through PushNotification per newly opened form, with
            ' school, module, function and user details.
            postLog.postDataSendLogNguoidung(objLogNguoiDung)

        End If

    End Sub

    ''' <summary>
    ''' Builds the UI for eight permission groups, IDs 1 to 8, each with its own tree view, menu and
    ''' image list. A group with no permissions has its menu and panel disabled. For each permission
    ''' in the group, a node and a menu item are added, with Tag set to ID_quyen. index counts the
    ''' items added to the current group, so Nodes(index) and DropDownItems(index) reach the item
    ''' just added; this needs the tree and menu to start empty.
    ''' </summary>
    Private Sub Load_chuc_nang()
        Dim index As Integer = 0
        Dim imgIndex As Integer = 0
        Dim i As Integer, j As Integer, k As Integer, l As Integer, m As Integer, n As Integer
        Dim o As Integer, p As Integer, q As Integer, r As Integer

        'TuyenSinh
        If gobjUser.Quyen.Count(8) = 0 Then
            ' Quyen.Count is called with a group ID here, returning how many permissions the user
            ' has in that group; zero disables both the menu and the side panel.
            mnuTuyenSinh.Enabled = False
            uiTuyenSinh.Enabled = False
        End If

        For i = 0 To gobjUser.Quyen.Count - 1
            If gobjUser.Quyen.Quyen(i).ID_nhom_quyen = 8 Then
                ' Nodes.Add sets both image indexes to 1, but the next lines overwrite them with
                ' imgIndex so the node shows the same picture as its menu item.
                tvTuyenSinh.Nodes.Add(gobjUser.Quyen.Quyen(i).Ten_quyen, gobjUser.Quyen.Quyen(i).Ten_quyen, 1, 1)
                tvTuyenSinh.Nodes(index).Tag = gobjUser.Quyen.Quyen(i).ID_quyen
                tvTuyenSinh.Nodes(index).ImageIndex = imgIndex
                tvTuyenSinh.Nodes(index).SelectedImageIndex = imgIndex
                ' Each menu item gets its image from the group's list and mnuChuc_nang_Click as
                ' handler, which later reads the Tag set on the next line.
                mnuTuyenSinh.DropDownItems.Add(gobjUser.Quyen.Quyen(i).Ten_quyen, imgTuyenSinh.Images(imgIndex), New System.EventHandler(AddressOf mnuChuc_nang_Click))
                mnuTuyenSinh.DropDownItems(index).Tag = gobjUser.Quyen.Quyen(i).ID_quyen
                ' imgIndex advances but stops at the last image: with 3 images and 5 permissions
                ' the items use images 0, 1, 2, 2, 2.
                If imgIndex < Me.imgTuyenSinh.Images.Count - 1 Then imgIndex += 1
                index += 1
            End If

        Next
        'Sinh vien nhập trường
        imgIndex = 0 : index = 0
        ' Group 1 fills the admission tree and menu; index and imgIndex were reset above so
        ' numbering restarts for this group.
        If gobjUser.Quyen.Count(1) = 0 Then
            mnuSinhVienNhapTruong.Enabled = False
            uiNhapTruong.Enabled = False
        End If

        For i = 0 To gobjUser.Quyen.Count - 1
            If gobjUser.Quyen.Quyen(i).ID_nhom_quyen = 1 Then
                tvNhapTruong.Nodes.Add(gobjUser.Quyen.Quyen(i).Ten_quyen, gobjUser.Quyen.Quyen(i).Ten_quyen, 1, 1)
                tvNhapTruong.Nodes(index).Tag = gobjUser.Quyen.Quyen(i).ID_quyen
                tvNhapTruong.Nodes(index).ImageIndex = imgIndex
                tvNhapTruong.Nodes(index).SelectedImageIndex = imgIndex
                mnuSinhVienNhapTruong.DropDownItems.Add(gobjUser.Quyen.Quyen(i).Ten_quyen, imgSV_nhaptruong.Images(imgIndex), New System.EventHandler(AddressOf mnuChuc_nang_Click))
                mnuSinhVienNhapTruong.DropDownItems(index).Tag = gobjUser.Quyen.Quyen(i).ID_quyen
                If imgIndex < Me.imgSV_nhaptruong.Images.Count - 1 Then imgIndex += 1
                index += 1
            End If

        Next
        'HoSo
        imgIndex = 0 : index = 0

        If gobjUser.Quyen.Count(2) = 0 Then
            mnuHoSo.Enabled = False
            uiHoSo.Enabled = False
        End If

        For i = 0 To gobjUser.Quyen.Count - 1
            If gobjUser.Quyen.Quyen(i).ID_nhom_quyen = 2 Then

                tvHoSo.Nodes.Add(gobjUser.Quyen.Quyen(i).Ten_quyen, gobjUser.Quyen.Quyen(i).Ten_quyen, 1, 1)
                tvHoSo.Nodes(index).Tag = gobjUser.Quyen.Quyen(i).ID_quyen
                tvHoSo.Nodes(index).ImageIndex = imgIndex
                tvHoSo.Nodes(index).SelectedImageIndex = imgIndex
                mnuHoSo.DropDownItems.Add(gobjUser.Quyen.Quyen(i).Ten_quyen, imgHoSo.Images(imgIndex), New System.EventHandler(AddressOf mnuChuc_nang_Click))
                mnuHoSo.DropDownItems(index).Tag = gobjUser.Quyen.Quyen(i).ID_quyen
                If imgIndex < Me.imgHoSo.Images.Count - 1 Then imgIndex += 1
                index += 1
            End If

        Next
        index = 0 : imgIndex = 0

        ' Group 3 uses its own loop variable j, but the pattern and resets are the same as in the
        ' other groups.
        If gobjUser.Quyen.Count(3) = 0 Then
            mnuDiemRenLuyen.Enabled = False
            uiDiemRenLuyen.Enabled = False
        End If

        For j = 0 To gobjUser.Quyen.Count - 1
            If gobjUser.Quyen.Quyen(j).ID_nhom_quyen = 3 Then
                tvDiemRenLuyen.Nodes.Add(gobjUser.Quyen.Quyen(j).Ten_quyen, gobjUser.Quyen.Quyen(j).Ten_quyen, 1, 1)
                tvDiemRenLuyen.Nodes(index).Tag = gobjUser.Quyen.Quyen(j).ID_quyen
                tvDiemRenLuyen.Nodes(index).ImageIndex = imgIndex
                tvDiemRenLuyen.Nodes(index).SelectedImageIndex = imgIndex
                mnuDiemRenLuyen.DropDownItems.Add(gobjUser.Quyen.Quyen(j).Ten_quyen, Me.imgDiemRenLuyen.Images(imgIndex), New System.EventHandler(AddressOf mnuChuc_nang_Click))
                mnuDiemRenLuyen.DropDownItems(index).Tag = gobjUser.Quyen.Quyen(j).ID_quyen
                If imgIndex < Me.imgDiemRenLuyen.Images.Count - 1 Then imgIndex += 1
                index += 1
            End If
        Next

        'xet duyet
        index = 0 : imgIndex = 0

        If gobjUser.Quyen.Count(4) = 0 Then
            mnuXetDuyet.Enabled = False
            uiXetDuyet.Enabled = False
        End If

        For k = 0 To gobjUser.Quyen.Count - 1
            If gobjUser.Quyen.Quyen(k).ID_nhom_quyen = 4 Then
                tvXetDuyet.Nodes.Add(gobjUser.Quyen.Quyen(k).Ten_quyen, gobjUser.Quyen.Quyen(k).Ten_quyen, 1, 1)
                tvXetDuyet.Nodes(index).Tag = gobjUser.Quyen.Quyen(k).ID_quyen
                tvXetDuyet.Nodes(index).ImageIndex = imgIndex
                tvXetDuyet.Nodes(index).SelectedImageIndex = imgIndex
                mnuXetDuyet.DropDownItems.Add(gobjUser.Quyen.Quyen(k).Ten_quyen, imgXetDuyet.Images(imgIndex), New System.EventHandler(AddressOf mnuChuc_nang_Click))
                mnuXetDuyet.DropDownItems(index).Tag = gobjUser.Quyen.Quyen(k).ID_quyen
                If imgIndex < Me.imgXetDuyet.Images.Count - 1 Then imgIndex += 1
                index += 1
            End If

        Next
        'TimKiemThongKe
        index = 0 : imgIndex = 0

        If gobjUser.Quyen.Count(5) = 0 Then
            mnuTimKiem.Enabled = False
            uiTimKiemThongKe.Enabled = False
        End If
        For l = 0 To gobjUser.Quyen.Count - 1
            If gobjUser.Quyen.Quyen(l).ID_nhom_quyen = 5 Then
                tvTimKiemThongKe.Nodes.Add(gobjUser.Quyen.Quyen(l).Ten_quyen, gobjUser.Quyen.Quyen(l).Ten_quyen, 1, 1)
                tvTimKiemThongKe.Nodes(index).Tag = gobjUser.Quyen.Quyen(l).ID_quyen
                tvTimKiemThongKe.Nodes(index).ImageIndex = imgIndex
                tvTimKiemThongKe.Nodes(index).SelectedImageIndex = imgIndex
                mnuTimKiem.DropDownItems.Add(gobjUser.Quyen.Quyen(l).Ten_quyen, imgTimKiemThongKe.Images(imgIndex), New System.EventHandler(AddressOf mnuChuc_nang_Click))
                mnuTimKiem.DropDownItems(index).Tag = gobjUser.Quyen.Quyen(l).ID_quyen
                If imgIndex < Me.imgTimKiemThongKe.Images.Count - 1 Then imgIndex += 1
                index += 1
            End If
        Next
        'HeThong
        index = 0 : imgIndex = 0

        If gobjUser.Quyen.Count(6) = 0 Then
            mnuHeThong.Enabled = False
            uiHeThong.Enabled = False
        End If

        For m = 0 To gobjUser.Quyen.Count - 1
            If gobjUser.Quyen.Quyen(m).ID_nhom_quyen = 6 Then
                tvHeThong.Nodes.Add(gobjUser.Quyen.Quyen(m).Ten_quyen, gobjUser.Quyen.Quyen(m).Ten_quyen, 1, 1)
                tvHeThong.Nodes(index).Tag = gobjUser.Quyen.Quyen(m).ID_quyen
                tvHeThong.Nodes(index).ImageIndex = imgIndex
                tvHeThong.Nodes(index).SelectedImageIndex = imgIndex
                mnuHeThong.DropDownItems.Add(gobjUser.Quyen.Quyen(m).Ten_quyen, imgHeThong.Images(imgIndex), New System.EventHandler(AddressOf mnuChuc_nang_Click))
                mnuHeThong.DropDownItems(index).Tag = gobjUser.Quyen.Quyen(m).ID_quyen
                If imgIndex < Me.imgHeThong.Images.Count - 1 Then imgIndex += 1
                index += 1
            End If
        Next
        'DanhMuc
        index = 0 : imgIndex = 0

        If gobjUser.Quyen.Count(7) = 0 Then
            mnuDanhMuc.Enabled = False
            uiDanhMuc.Enabled = False
        End If
        For n = 0 To gobjUser.Quyen.Count - 1
            If gobjUser.Quyen.Quyen(n).ID_nhom_quyen = 7 Then
                ' Group 7 fills trvDanhMuc with images from imgDanh_muc; Panel_setting later binds
                ' this same list to the tree.
                trvDanhMuc.Nodes.Add(gobjUser.Quyen.Quyen(n).Ten_quyen, gobjUser.Quyen.Quyen(n).Ten_quyen, 1, 1)
                trvDanhMuc.Nodes(index).Tag = gobjUser.Quyen.Quyen(n).ID_quyen
                trvDanhMuc.Nodes(index).ImageIndex = imgIndex
                trvDanhMuc.Nodes(index).SelectedImageIndex = imgIndex
                mnuDanhMuc.DropDownItems.Add(gobjUser.Quyen.Quyen(n).Ten_quyen, imgDanh_muc.Images(imgIndex), New System.EventHandler(AddressOf mnuChuc_nang_Click))
                mnuDanhMuc.DropDownItems(index).Tag = gobjUser.Quyen.Quyen(n).ID_quyen
                If imgIndex < Me.imgDanh_muc.Images.Count - 1 Then imgIndex += 1
                index += 1
            End If
        Next
    End Sub

    ''' <summary>
    ''' Maps a function ID to a child form and opens it through FormSelected. IDs with no branch, or
    ''' with an empty branch, leave frm as Nothing, so nothing opens and nothing is logged. ID 213
    ''' shows a message instead of a form. Any exception, including a non-numeric ID, ends in a
    ''' message box.
    ''' </summary>
    Private Sub Show_form(ByVal FunctionID As String)
        Try
            ' gFunctionID is set first, so the globals copied below and the Tag set after the
            ' Select Case carry the requested ID.
            gFunctionID = CType(FunctionID, Integer)

            ' The globals are copied into GarviLin.Catalogue.mdlCommon because the catalogue forms
            ' opened below are created with no arguments and read their context from that module.
            GarviLin.Catalogue.mdlCommon.gobjUser = gobjUser
            GarviLin.Catalogue.mdlCommon.gFunctionID = gFunctionID
            GarviLin.Catalogue.mdlCommon.gLang_tran = gLang_tran
            GarviLin.Catalogue.mdlCommon.gDon_vi_su_dung = gDon_vi_su_dung
            Dim frm As Form = Nothing

            Select Case FunctionID
                Case 281 'HoSoTuyenSinh 
                    frm = New frmTuyenSinhHoSoList
                Case 282 'HoSoTuyenSinh
                    ' The unit code read at login chooses between two variants of the approval
                    ' form.
                    If gDon_vi_su_dung = "ZENNONIX" Then
                        frm = New frmTuyenSinhHoSoXetDuyetZENNONIX
                    Else
                        frm = New frmTuyenSinhHoSoXetDuyet
                    End If

                Case 211 'Dslop
                    frm = New frmChuyenDuLieuList
                Case 212 'Sinh vien nhap truong
                    frm = New frmGoiNhapHocHoSo
                Case 213 'Thu hoc phi tai gang duong
                    Thongbao("Chức năng này thu ở phần quản lý học phí UniFees", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Case 214 'Lop
                    frm = New frmLopList
                Case 215 'Phan lop
                    frm = New frmPhanLop
                Case 216 'Lap ma sinh vien
                    frm = New frmLapMaSinhVien
                Case 217 'Nhap bien dong so luong
                Case 218 'Cap nhat anh
                    frm = New frmCapNhatAnh
                Case 221 'Danh sach lop
                    frm = New frmDanhSachLop
                Case 222 'Danh sach sinh vien ngoai ngan sach
                    frm = New frmDanhSachSinhVienNgoaiNganSach
                Case 223 'Danh sach giay to nhan
                    frm = New frmGiayToNhan
                Case 224 'Danh sach giay to tra
                    frm = New frmGiayToTra
                Case 225 'Danh sach ban can su lop
                    frm = New frmCanBoLopList
                Case 226 'Danh sach doi tuong chinh sach
                    frm = New frmDoiTuongChinhSach
                Case 227 'Danh sach doi tuong tro cap
                    frm = New frmDoiTuongTroCap
                Case 228 'Danh sach Khen thuong
                    frm = New frmKhenThuongList
                Case 229 'Danh sach ky luat
                    frm = New frmKyLuatList
                Case 2296 'Danh sach so phothong
                    frm = New frmDanhSachBangPhoThong
                Case 241 'Xet hoc bong
                    frm = New frmXetHocBong
                Case 2290 'Danh sach quyet dinh thoi hoc
                    frm = New frmQuyetDinhThoiHocList
                Case 2291 'Nhan xet cuoi khoa
                    frm = New frmNhanXetCuoiKhoa
                Case 2292 'Nhap ngoai tru
                    frm = New frmNhapSinhVienNoiNgoaiTruList
                Case 2293 'Nhap GVCN
                    frm = New frmGiaoVienChuNhiemLop
                Case 2294 'Danh sach dang vien
                    frm = New frmDangVienSinhVienList
                Case 2295 'Danh sach cac hoc bong
                    frm = New frmDanhSachTroCap
                Case 2297 'Danh sach diem danh
                    frm = New frmDanhSachDiemDanh
                Case 2298  'Hoc bong tu thien
                Case 2300 'Xet hoc bong khuyen khich hoc tap
                Case 2301 'Danh sach giay xac nhan nhan tro
                    frm = New frmDanhSachHuongTroCapNoiTru
                Case 231 'Diem ren luyen
                    frm = New frmDiemRenLuyen
                Case 232 'Diem ren luyen theo ky
                    frm = New frmDiemRenLuyenKy
                Case 233 'Dien ren luyen theo nam
                    frm = New frmDiemRenLuyenNam
                Case 234 'Diem ren luyen toan khoa
                    frm = New frmDiemRenLuyenToanKhoa
                Case 235 'Diem thuong ren luyen
                    frm = New frmDiemThuongRenLuyen
                Case 241 'Xet hoc bong
                Case 242 'Xet danh hieu thi dua ca nhan tung ky
                    frm = New frmXetDanhHieuThiDuaCaNhan
                Case 243 'Xet danh hieu thi dua ca nhan toan khoa
                    frm = New frmDanhHieuThiDuaCaNhanToanKhoa
                Case 244 'Xet danh hieu thi dua tap the
                    frm = New frmDanhHieuThiDuaTapThe
                Case 245 'Danh sach sinh vien duoc ho tro hoc phi onilne
                    frm = New frmDanhSachHoTroHocPhiOnline
                Case 246 'Danh sach duyet muc ho tro sinh hoat phi
                    frm = New frmDanhSachDuyetHoTroSinhHoatPhi
                Case 251 'Tim kiem don gian
                    frm = New frmTimKiemDonGian
                Case 252 'Tim kiem nang cao
                    frm = New frmTimKiemNangCao
                Case 253 'Thong ke ky luat theo nhom
                    frm = New frmThongKeKyLuatTheoNhom
                Case 254 'Thong ke khen thuong theo nhom
                    frm = New frmThongKeKhenThuongTheoNhom
                Case 255 'Thong ke ho so theo nhom
                    frm = New frmThongKeHoSoSinhVienTheoNhom
                Case 256 'Xep loai hoc tap, ren luyen
                    frm = New frmThongKeXepLoaiRenLuyen
                Case 257 'Bao cao thong ke tai chinh
                    frm = New frmThongKeBDSinhVien
                Case 258 'Thong kê bien dong sinh vien
                    frm = New frmThongKeBienDongSinhVien
                Case 259 'Thong ke mau bieu theo bo
                    ' Function 259 opens one of two statistics forms: the first when Quy_che
                    ' equals either of the two listed values, otherwise the second.
                    If Quy_che = "43" Or Quy_che = "25" Then
                        frm = New frmThongKeBieuMauTheoBGDDT
                    Else
                        frm = New frmThongKeBieuMauTheoBLDTBXH
                    End If
                Case 261 'Tham so quy che
                    frm = New frmThamSoQuyChe
                Case 262  'change password
                    frm = New frmChangePassword
                Case 263 'tieu de bao cao
                    frm = New frmTieuDeBaoCao
                Case 264 'thiet lap hien thi bao cao
                    frm = New frmThietLapHienThiBaoCao
                Case 265 'tham so he thong
                    frm = New frmThamSoHeThong
                Case 271 'He dao tao
                    ' Only this catalogue form receives the function ID and user through its
                    ' constructor; the others rely on the module globals set above.
                    frm = New GarviLin.Catalogue.frmDMHeDaoTao(gFunctionID, gobjUser)
                Case 272  'Khoa
                    frm = New GarviLin.Catalogue.frmDMKhoa
                Case 273  'nganh doa tao
                    frm = New GarviLin.Catalogue.frmDMNganhDaoTao
                Case 274 'chuyen nganh
                    frm = New GarviLin.Catalogue.frmDMChuyenNganh
                Case 275 'Quoc tich
                    frm = New GarviLin.Catalogue.frmDMQuocTich
                Case 276 'Tinh thanh
                    frm = New GarviLin.Catalogue.frmDMTinh
                Case 277 'Huyen
                    frm = New GarviLin.Catalogue.frmDMHuyen
                Case 278 'KhuVuc
                    frm = New GarviLin.Catalogue.frmDMKhuVuc
                Case 279  'dan toc
                    frm = New GarviLin.Catalogue.frmDMDanToc
                Case 2790  'nhom doi tuong
                    frm = New GarviLin.Catalogue.frmDMNhomDoiTuong
                Case 2791 ' doi tuong
                    frm = New GarviLin.Catalogue.frmDMDoiTuong
                Case 2792 ' doi tuong hoc bong
                    frm = New GarviLin.Catalogue.frmDMDoiTuongHocBong
                Case 2793 ' cap Khen thuong ky luat
                    frm = New GarviLin.Catalogue.frmDMCapKhenThuongKyLuat
                Case 2794 ' loai Khen thuong ky luat
                    frm = New GarviLin.Catalogue.frmDMLoaiKhenThuong
                Case 2795 ' danh muc hanh vi
                    frm = New GarviLin.Catalogue.frmDMHanhVi
                Case 2796 ' danh muc xu ly Ky luat
                    frm = New GarviLin.Catalogue.frmDMXuLy
                Case 2797 ' chuc danh
                    frm = New GarviLin.Catalogue.frmDMChucDanhSV
                Case 2798 ' loai ren luyen
                    frm = New GarviLin.Catalogue.frmDMLoaiRenLuyen
                Case 2799
                Case 27990 ' xep loai ren luyen
                    frm = New GarviLin.Catalogue.frmDMXepLoaiRenLuyen
                Case 27991 ' loai giay to
                    frm = New GarviLin.Catalogue.frmDMLoaiGiayTo
                Case 27992 ' xep loai hoc bong
                    frm = New GarviLin.Catalogue.frmDMXepLoaiHocBong
                Case 27993 ' KTX Toa nha
                    frm = New GarviLin.Catalogue.frmDMToaNhaKTX
                Case 27994 ' KTX Phong
                    frm = New GarviLin.Catalogue.frmDMPhongKTX
                Case 104018 ' loai giay to khoa hoc
                    frm = New GarviLin.Catalogue.frmDMLoaiGiayToKhoaHoc
                Case 27995 ' phuong
                    frm = New GarviLin.Catalogue.frmDMPhuong
                Case 27996 ' diem ren luyen quy doi
                    frm = New GarviLin.Catalogue.frmDMDiemRenLuyenQuyDoi
            End Select
            ' The Tag holds the function ID so frmMain_MdiChildActivate can restore gFunctionID
            ' when the user switches between open children.
            If Not frm Is Nothing Then
                frm.Tag = gFunctionID
                FormSelected(frm, FunctionID)
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Sub

    ''' <summary>
    ''' Gives all eight trees the same font, colour and 30-pixel rows, and binds each tree to the
    ''' image list its menu uses, so the ImageIndex values set in Load_chuc_nang show matching
    ''' pictures.
    ''' </summary>
    Private Sub Panel_setting()
        Dim _font As Font = New Font("Arial", 10.0!, FontStyle.Regular)
        Dim col As Color = Color.DarkGreen
        tvNhapTruong.ForeColor = col
        tvNhapTruong.ItemHeight = 30
        tvNhapTruong.Font = _font
        tvNhapTruong.ImageList = imgSV_nhaptruong
        tvHoSo.ForeColor = col
        tvHoSo.ItemHeight = 30
        tvHoSo.Font = _font
        tvHoSo.ImageList = imgHoSo
        tvDiemRenLuyen.ForeColor = col
        tvDiemRenLuyen.ItemHeight = 30
        tvDiemRenLuyen.Font = _font
        tvDiemRenLuyen.ImageList = imgDiemRenLuyen
        tvXetDuyet.ForeColor = col
        tvXetDuyet.ItemHeight = 30
        tvXetDuyet.Font = _font
        tvXetDuyet.ImageList = imgXetDuyet


        tvTimKiemThongKe.ForeColor = col
        tvTimKiemThongKe.ItemHeight = 30
        tvTimKiemThongKe.Font = _font
        tvTimKiemThongKe.ImageList = imgTimKiemThongKe
        tvHeThong.ForeColor = col
        tvHeThong.ItemHeight = 30
        tvHeThong.Font = _font
        tvHeThong.ImageList = imgHeThong
        trvDanhMuc.ForeColor = col
        trvDanhMuc.ItemHeight = 30
        trvDanhMuc.Font = _font
        trvDanhMuc.ImageList = imgDanh_muc

        tvTuyenSinh.ForeColor = col
        tvTuyenSinh.ItemHeight = 30
        tvTuyenSinh.Font = _font
        tvTuyenSinh.ImageList = imgTuyenSinh
    End Sub

    ''' <summary>
    ''' Startup sequence: version check, then login by argument or dialog, then menus, styling and
    ''' parameters, and a password-strength check; if login fails, the main form closes.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim arguments() As String = System.Environment.GetCommandLineArgs()
        Dim autologin As Boolean = False
        Dim Version As String = ""
        Dim defaultPasss As String = ""
        If arguments.Length > 1 Then
            ' The first argument after the executable path is kept in gautologin as the auto-login
            ' value.
            gautologin = arguments(1)
        End If

        ' When UCheckVersion returns "1", End stops the whole process at once; any other result is
        ' shown as the version label.
        Version = mdlCheckVersion.UCheckVersion()
        If Version = "1" Then
            End
        Else
            lblPhienban.Text = "Phiên bản: " & Version
        End If
        If gautologin <> "" Then
            ' The language setup runs here only on a successful auto-login.
            If mdlCommon.AutoLogin(gautologin) Then
                ThietLapNgonNgu()
                autologin = True
            End If
        End If
        If Not autologin Then
            Dim FLogon As New frmLogin
            FLogon.ShowDialog()
            ' The login dialog reports success by setting its Tag to 1; any other Tag leaves
            ' autologin False, and the main form is closed.
            If FLogon.Tag = 1 Then
                autologin = True
            End If
        End If

        ' Menus are built before Panel_setting binds the image lists, and parameters are read
        ' before the user can open any form, so Quy_che and gDon_vi_su_dung are ready when
        ' Show_form first runs.
        If autologin = True Then
            Load_chuc_nang()
            Panel_setting()
            Loader = True
            Doc_tham_so_he_thong()
            ' A password that fails ValidatePasswordSafe brings up the change-password dialog
            ' modally before the main window can be used.
            If EvreNiaSecurity.ValidatePasswordSafe(gobjUser.PassWord) = False Then
                Thongbao("Mật khẩu của bạn không an toàn, hãy thay đổi mật khẩu khác !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Dim frm As New frmChangePassword
                frm.ShowDialog()
            End If
        Else
            ' Closing from inside Load ends the application when neither login path succeeded.
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' F1 calls the help handler directly, passing Nothing for both arguments, which that handler
    ''' does not use.
    ''' </summary>
    Private Sub frmMain_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            mnuDocHelp_Click(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Children without a Tag leave gFunctionID unchanged, so help continues to use the last known
    ''' function.
    ''' </summary>
    Private Sub frmMain_MdiChildActivate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.MdiChildActivate
        If Me.ActiveMdiChild IsNot Nothing AndAlso Me.ActiveMdiChild.Tag IsNot Nothing Then
            gFunctionID = CInt(Me.ActiveMdiChild.Tag)
        End If
    End Sub

    ''' <summary>
    ''' One handler serves all eight trees; sender is late-bound, and the selected node's Tag holds
    ''' the ID_quyen set in Load_chuc_nang.
    ''' </summary>
    Private Sub trvChuc_nang_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tvNhapTruong.DoubleClick, tvHoSo.DoubleClick, tvXetDuyet.DoubleClick, tvTimKiemThongKe.DoubleClick, tvHeThong.DoubleClick, trvDanhMuc.DoubleClick, tvDiemRenLuyen.DoubleClick, tvTuyenSinh.DoubleClick
        If sender.SelectedNode IsNot Nothing Then
            Show_form(CStr(sender.SelectedNode.Tag))
        End If
    End Sub

    ''' <summary>
    ''' Attached to every submenu item created in Load_chuc_nang; sender is that item, and its Tag
    ''' carries the function ID.
    ''' </summary>
    Private Sub mnuChuc_nang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not sender Is Nothing Then
            Show_form(CStr(sender.Tag))
        End If
    End Sub

    ''' <summary>
    ''' Looks up the current gFunctionID in htQuyen. When a row exists and the table has an ID_help
    ''' column, it opens the matching help topic page; otherwise it opens the help index.
    ''' Process.Start hands the address to the system's default handler.
    ''' </summary>
    Private Sub mnuDocHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDocHelp.Click
        Dim strSQL As String
        Dim objBLLDanhmuc As New DanhMuc_BLL
        Dim dtQuyen As DataTable
        Dim idHelp As String = ""
        Dim urlhelp As String = ""

        strSQL = "SELECT * FROM htQuyen WHERE ID_quyen=" & gFunctionID.ToString()
        dtQuyen = objBLLDanhmuc.LoadDanhMuc(strSQL)
        If dtQuyen.Rows.Count > 0 AndAlso dtQuyen.Columns.Contains("ID_help") Then
            idHelp = dtQuyen.Rows(0)("ID_help").ToString()
        End If
        If idHelp <> "" Then
            urlhelp = "http://support.example/evrenia/help/UniStudent/index.html?" & idHelp & ".html"
        Else
            urlhelp = "http://support.example/evrenia/help/UniStudent/index.html"
        End If
        System.Diagnostics.Process.Start(urlhelp)

    End Sub

    ''' <summary>
    ''' Opens the support request page, passing the unit code gDon_vi_su_dung and a security code as
    ''' query parameters.
    ''' </summary>
    Private Sub mnuFeedback_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFeedback.Click
        Dim code_security As String = "<CODE_SECURITY>"
        Dim urlhelp As String = "http://support.example/evrenia/support/GuiYeuCau.html?UniCode=" & gDon_vi_su_dung & "&code_security=" & code_security
        System.Diagnostics.Process.Start(urlhelp)
    End Sub

    ''' <summary>
    ''' Using disposes the information dialog as soon as it closes.
    ''' </summary>
    Private Sub mnuInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuInfo.Click
        Using fHethong As New frmEvreNiaInfo
            fHethong.ShowDialog()
        End Using
    End Sub

End Class

Imports GarviLin.Machine

Namespace Global.GarviLin.BLL.Business
    ''' <summary>
    ''' Tiêu đề báo cáo (bảng BaoCaoTieuDe) của một đơn vị và người dùng, và thiết lập hiển thị các
    ''' mục báo cáo trên từng chức năng (bảng BaoCaoThietLap).
    ''' </summary>
    Public Class BaoCaoTieuDe_BLL
        Private mID_dv As String = ""
        Private mUserID As Integer = 0
        Private mTheoDonVi As Boolean = False
        Private mBaoCaoTieuDe As List(Of GarviLin.Entity.Entity.BaoCaoTieuDe) = Nothing

        ''' <summary>Dùng cho thiết lập báo cáo; danh sách tiêu đề (mọi đơn vị) chỉ nạp khi cần đến.</summary>
        Public Sub New()
        End Sub

        ''' <summary>Nạp các tiêu đề của đơn vị ID_dv: dòng riêng của người dùng trước, rồi dòng chung của đơn vị (UserID = 0).</summary>
        Public Sub New(ByVal ID_dv As String, ByVal UserID As Integer)
            mID_dv = ID_dv
            mUserID = UserID
            mTheoDonVi = True
            Load_BaoCaoTieuDe()
        End Sub

        Private Sub Load_BaoCaoTieuDe()
            Dim dt As DataTable
            If mTheoDonVi Then
                ' Dòng của đơn vị trước; dòng có ID_dv rỗng là tiêu đề chung cho mọi đơn vị.
                dt = UDB.SelectTable("SELECT * FROM BaoCaoTieuDe WHERE (ID_dv=@ID_dv OR ID_dv='') AND (UserID=@UserID OR UserID=0 OR UserID IS NULL)" &
                                     " ORDER BY CASE WHEN UserID=@UserID THEN 0 ELSE 1 END, CASE WHEN ID_dv=@ID_dv THEN 0 ELSE 1 END, ID_bao_cao_tieu_de",
                                     "@ID_dv", mID_dv, "@UserID", mUserID)
            Else
                dt = UDB.SelectTable("SELECT * FROM BaoCaoTieuDe ORDER BY ID_bao_cao_tieu_de")
            End If
            mBaoCaoTieuDe = New List(Of GarviLin.Entity.Entity.BaoCaoTieuDe)
            For Each dr As DataRow In dt.Rows
                Dim obj As New GarviLin.Entity.Entity.BaoCaoTieuDe
                obj.ID_bao_cao_tieu_de = CInt(dr("ID_bao_cao_tieu_de"))
                obj.ID_dv = dr("ID_dv").ToString
                obj.UserID = If(IsDBNull(dr("UserID")), 0, CInt(dr("UserID")))
                obj.Tieu_de_ten_bo = dr("Tieu_de_ten_bo").ToString
                obj.Tieu_de_Ten_truong = dr("Tieu_de_ten_truong").ToString
                obj.Tieu_de_chuc_danh1 = dr("Tieu_de_chuc_danh1").ToString
                obj.Tieu_de_chuc_danh2 = dr("Tieu_de_chuc_danh2").ToString
                obj.Tieu_de_chuc_danh3 = dr("Tieu_de_chuc_danh3").ToString
                obj.Tieu_de_chuc_danh4 = dr("Tieu_de_chuc_danh4").ToString
                obj.Tieu_de_nguoi_ky1 = dr("Tieu_de_nguoi_ky1").ToString
                obj.Tieu_de_nguoi_ky2 = dr("Tieu_de_nguoi_ky2").ToString
                obj.Tieu_de_nguoi_ky3 = dr("Tieu_de_nguoi_ky3").ToString
                obj.Tieu_de_nguoi_ky4 = dr("Tieu_de_nguoi_ky4").ToString
                obj.Tieu_de_noi_ky = dr("Tieu_de_noi_ky").ToString
                mBaoCaoTieuDe.Add(obj)
            Next
        End Sub

        Private ReadOnly Property DanhSach() As List(Of GarviLin.Entity.Entity.BaoCaoTieuDe)
            Get
                If mBaoCaoTieuDe Is Nothing Then Load_BaoCaoTieuDe()
                Return mBaoCaoTieuDe
            End Get
        End Property

        ''' <summary>Số tiêu đề đã nạp.</summary>
        Public ReadOnly Property Count() As Integer
            Get
                Return DanhSach.Count
            End Get
        End Property

        ''' <summary>Tiêu đề thứ index (từ 0).</summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As GarviLin.Entity.Entity.BaoCaoTieuDe
            Get
                Return DanhSach(index)
            End Get
        End Property

        ''' <summary>Tiêu đề thứ index (từ 0).</summary>
        Public Function BaoCaoTieuDe(ByVal index As Integer) As GarviLin.Entity.Entity.BaoCaoTieuDe
            Return DanhSach(index)
        End Function

        ''' <summary>Tiêu đề thứ index (từ 0), mặc định tiêu đề đầu tiên.</summary>
        Public Function get_BaoCaoTieuDe(Optional ByVal index As Integer = 0) As GarviLin.Entity.Entity.BaoCaoTieuDe
            Return DanhSach(index)
        End Function

        ''' <summary>Các mục báo cáo đã thiết lập của một chức năng (Nhom, STT, Nhan_cu, Nhan_moi, Hide).</summary>
        Public Function Load_BaoCaoThietLap_ChucNang(ByVal ID_chuc_nang As Integer) As DataTable
            Return UDB.SelectTable("SELECT ID_bao_cao_thiet_lap, ID_ph, ID_chuc_nang, Nhom, STT, Nhan_cu, Nhan_moi, Hide, ModifyUserName, ModifyDate" &
                                   " FROM BaoCaoThietLap WHERE ID_chuc_nang=@ID_chuc_nang ORDER BY Nhom, STT",
                                   "@ID_chuc_nang", ID_chuc_nang)
        End Function

        ''' <summary>Mọi mục báo cáo đã thiết lập của một phân hệ, kèm tên chức năng (Ten_quyen).</summary>
        Public Function Load_BaoCaoThietLap_PhanHe(ByVal ID_ph As Integer) As DataTable
            Dim dt As DataTable = UDB.SelectTable("SELECT t.ID_bao_cao_thiet_lap, t.ID_ph, t.ID_chuc_nang, q.Ten_quyen, t.Nhom, t.STT, t.Nhan_cu, t.Nhan_moi, t.Hide, t.ModifyUserName, t.ModifyDate" &
                                   " FROM BaoCaoThietLap t LEFT JOIN htQuyen q ON q.ID_quyen = t.ID_chuc_nang" &
                                   " WHERE t.ID_ph=@ID_ph ORDER BY q.Ten_quyen, t.ID_chuc_nang, t.Nhom, t.STT",
                                   "@ID_ph", ID_ph)
            ' Read rows are unchanged, so the screen saves only the rows the user edits (RowState Modified).
            dt.AcceptChanges()
            Return dt
        End Function

        ''' <summary>Ghi một mục báo cáo mới của chức năng với nhãn gốc; nhãn mới để trống, không ẩn.</summary>
        Public Function Insert_BaoCaoThietLap(ByVal ID_ph As Integer, ByVal ID_chuc_nang As Integer, ByVal Nhom As Integer, ByVal STT As Integer, ByVal Nhan_cu As String) As Integer
            Return UDB.InsertIdentity("INSERT INTO BaoCaoThietLap (ID_ph, ID_chuc_nang, Nhom, STT, Nhan_cu, Nhan_moi, Hide, ModifyDate)" &
                                      " VALUES (@ID_ph, @ID_chuc_nang, @Nhom, @STT, @Nhan_cu, '', @Hide, @ModifyDate)",
                                      "@ID_ph", ID_ph, "@ID_chuc_nang", ID_chuc_nang, "@Nhom", Nhom, "@STT", STT,
                                      "@Nhan_cu", Nhan_cu, "@Hide", False, "@ModifyDate", Date.Now)
        End Function

        ''' <summary>Đổi nhãn mới và trạng thái ẩn (Hide 1/0) của một mục báo cáo.</summary>
        Public Function Update_BaoCaoThietLap(ByVal ID_bao_cao_thiet_lap As Integer, ByVal Nhan_moi As String, ByVal Hide As Integer) As Integer
            Return UDB.ExecuteSQL("UPDATE BaoCaoThietLap SET Nhan_moi=@Nhan_moi, Hide=@Hide, ModifyDate=@ModifyDate WHERE ID_bao_cao_thiet_lap=@ID_bao_cao_thiet_lap",
                                  "@Nhan_moi", Nhan_moi, "@Hide", (Hide <> 0), "@ModifyDate", Date.Now,
                                  "@ID_bao_cao_thiet_lap", ID_bao_cao_thiet_lap)
        End Function

        ''' <summary>Ghi tiêu đề báo cáo: thêm dòng mới khi ID_bao_cao_tieu_de = 0 (trả về mã mới), nếu không thì sửa dòng đó.</summary>
        Public Function Update_BaoCaoTieuDe(ByVal obj As GarviLin.Entity.Entity.BaoCaoTieuDe) As Integer
            Dim args() As Object = {"@ID_dv", obj.ID_dv, "@UserID", obj.UserID, "@Tieu_de_ten_bo", obj.Tieu_de_ten_bo, "@Tieu_de_ten_truong", obj.Tieu_de_Ten_truong,
                                    "@Tieu_de_chuc_danh1", obj.Tieu_de_chuc_danh1, "@Tieu_de_chuc_danh2", obj.Tieu_de_chuc_danh2,
                                    "@Tieu_de_chuc_danh3", obj.Tieu_de_chuc_danh3, "@Tieu_de_chuc_danh4", obj.Tieu_de_chuc_danh4,
                                    "@Tieu_de_nguoi_ky1", obj.Tieu_de_nguoi_ky1, "@Tieu_de_nguoi_ky2", obj.Tieu_de_nguoi_ky2,
                                    "@Tieu_de_nguoi_ky3", obj.Tieu_de_nguoi_ky3, "@Tieu_de_nguoi_ky4", obj.Tieu_de_nguoi_ky4,
                                    "@Tieu_de_noi_ky", obj.Tieu_de_noi_ky, "@ID_bao_cao_tieu_de", obj.ID_bao_cao_tieu_de}
            If obj.ID_bao_cao_tieu_de = 0 Then
                obj.ID_bao_cao_tieu_de = UDB.InsertIdentity("INSERT INTO BaoCaoTieuDe (ID_dv, UserID, Tieu_de_ten_bo, Tieu_de_ten_truong, Tieu_de_chuc_danh1, Tieu_de_chuc_danh2, Tieu_de_chuc_danh3, Tieu_de_chuc_danh4," &
                                                            " Tieu_de_nguoi_ky1, Tieu_de_nguoi_ky2, Tieu_de_nguoi_ky3, Tieu_de_nguoi_ky4, Tieu_de_noi_ky)" &
                                                            " VALUES (@ID_dv, @UserID, @Tieu_de_ten_bo, @Tieu_de_ten_truong, @Tieu_de_chuc_danh1, @Tieu_de_chuc_danh2, @Tieu_de_chuc_danh3, @Tieu_de_chuc_danh4," &
                                                            " @Tieu_de_nguoi_ky1, @Tieu_de_nguoi_ky2, @Tieu_de_nguoi_ky3, @Tieu_de_nguoi_ky4, @Tieu_de_noi_ky)", args)
            Else
                UDB.ExecuteSQL("UPDATE BaoCaoTieuDe SET Tieu_de_ten_bo=@Tieu_de_ten_bo, Tieu_de_ten_truong=@Tieu_de_ten_truong," &
                               " Tieu_de_chuc_danh1=@Tieu_de_chuc_danh1, Tieu_de_chuc_danh2=@Tieu_de_chuc_danh2, Tieu_de_chuc_danh3=@Tieu_de_chuc_danh3, Tieu_de_chuc_danh4=@Tieu_de_chuc_danh4," &
                               " Tieu_de_nguoi_ky1=@Tieu_de_nguoi_ky1, Tieu_de_nguoi_ky2=@Tieu_de_nguoi_ky2, Tieu_de_nguoi_ky3=@Tieu_de_nguoi_ky3, Tieu_de_nguoi_ky4=@Tieu_de_nguoi_ky4," &
                               " Tieu_de_noi_ky=@Tieu_de_noi_ky WHERE ID_bao_cao_tieu_de=@ID_bao_cao_tieu_de", args)
            End If
            mBaoCaoTieuDe = Nothing
            Return obj.ID_bao_cao_tieu_de
        End Function
    End Class
End Namespace

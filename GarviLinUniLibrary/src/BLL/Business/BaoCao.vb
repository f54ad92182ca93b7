Imports System.Drawing.Printing

Namespace Global.GarviLin.BLL.Business
    ''' <summary>
    ''' Dựng một báo cáo dạng bảng trên c1r (C1.C1Report.C1Report): phần đầu (tên bộ, tên trường,
    ''' các dòng tiêu đề), tiêu đề cột theo BaoCaoChiTiet và BaoCaoGroup, dòng chi tiết, phần cuối
    ''' (nơi ký, chức danh, người ký). Kích thước tính bằng twip, độ rộng cột bằng cm (gDonvi_do twip).
    ''' Lề trái và phải mỗi bên 1 cm, nên bảng rộng bằng khổ giấy trừ 2 cm như các hàm gọi đã tính.
    ''' </summary>
    Public Class BaoCao
        Public Const gDonvi_do As Double = 567
        Private Const Ten_font As String = "Times New Roman"
        Private Const Cao_dong As Double = 300

        ''' <summary>Báo cáo cần dựng (C1.C1Report.C1Report).</summary>
        Public Property c1r As Object
        Public Property HeaderHeight As Double
        Public Property PageHeaderHeight As Double
        Public Property PageHeaderHeight1 As Double
        Public Property DetailHeight As Double
        Public Property PageFooterHeight As Double
        Public Property FooterHeight As Double
        ''' <summary>Giá trị của C1.C1Report.OrientationEnum (1 dọc, 2 ngang).</summary>
        Public Property Orientation As Integer = 1
        Public Property PaperSize As PaperKind = PaperKind.A4

        Public Property Tieu_de1 As String = ""
        Public Property Tieu_de2 As String = ""
        Public Property Tieu_de3 As String = ""
        Public Property Tieu_de4 As String = ""
        Public Property Tieu_de_ten_bo As String = ""
        Public Property Tieu_de_ten_truong As String = ""
        Public Property Tieu_de_chuc_danh1 As String = ""
        Public Property Tieu_de_chuc_danh2 As String = ""
        Public Property Tieu_de_chuc_danh3 As String = ""
        Public Property Tieu_de_chuc_danh4 As String = ""
        Public Property Tieu_de_nguoi_ky1 As String = ""
        Public Property Tieu_de_nguoi_ky2 As String = ""
        Public Property Tieu_de_nguoi_ky3 As String = ""
        Public Property Tieu_de_nguoi_ky4 As String = ""
        Public Property Tieu_de_noi_ky As String = ""

        ''' <summary>Các cột của bảng, theo thứ tự từ trái sang phải.</summary>
        Public ReadOnly Property BaoCaoChiTiet As New BaoCaoChiTietTruongCollection
        ''' <summary>Các ô tiêu đề nhóm phủ trên nhiều cột, đặt tại FieldLeft (tính từ mép trái bảng).</summary>
        Public ReadOnly Property BaoCaoGroup As New BaoCaoChiTietTruongCollection

        ''' <summary>Dựng bảng theo các cột đã thêm (dùng cho báo cáo nộp giấy tờ, thu phí nhập học...).</summary>
        Public Sub TaoBaoCao_ThongKe_NopGiayTo()
            DungBaoCao("TaoBaoCao_ThongKe_NopGiayTo", Nothing)
        End Sub

        ''' <summary>Dựng bảng điểm rèn luyện học kỳ, cuối trang có khối số liệu thống kê (tên, số lượng, tỷ lệ; mỗi chuỗi nhiều dòng).</summary>
        Public Sub TaoBaoCao_DiemRenLuyenKy(ByVal So_lieu_thong_ke_ten As String, ByVal So_lieu_thong_ke_SL As String, ByVal So_lieu_thong_ke_PT As String)
            Dim ten() As String = TachDong(So_lieu_thong_ke_ten)
            Dim sl() As String = TachDong(So_lieu_thong_ke_SL)
            Dim pt() As String = TachDong(So_lieu_thong_ke_PT)
            Dim n As Integer = Math.Max(ten.Length, Math.Max(sl.Length, pt.Length))
            Dim thong_ke As New List(Of String())
            For i As Integer = 0 To n - 1
                thong_ke.Add(New String() {PhanTu(ten, i), PhanTu(sl, i), PhanTu(pt, i)})
            Next
            DungBaoCao("TaoBaoCao_DiemRenLuyenKy", thong_ke)
        End Sub

        ''' <summary>Dựng bảng điểm rèn luyện học kỳ, cuối trang có bảng thống kê bảy mức xếp loại (tên, số lượng, tỷ lệ).</summary>
        Public Sub TaoBaoCao_DiemRenLuyenKy_new(ByVal Ten_XS As String, ByVal SL_XS As String, ByVal PT_XS As String,
                                               ByVal Ten_Tot As String, ByVal SL_Tot As String, ByVal PT_Tot As String,
                                               ByVal Ten_Kha As String, ByVal SL_Kha As String, ByVal PT_Kha As String,
                                               ByVal Ten_TBK As String, ByVal SL_TBK As String, ByVal PT_TBK As String,
                                               ByVal Ten_TB As String, ByVal SL_TB As String, ByVal PT_TB As String,
                                               ByVal Ten_Yeu As String, ByVal SL_Yeu As String, ByVal PT_Yeu As String,
                                               ByVal Ten_Kem As String, ByVal SL_Kem As String, ByVal PT_Kem As String)
            Dim thong_ke As New List(Of String())
            thong_ke.Add(New String() {Ten_XS, SL_XS, PT_XS})
            thong_ke.Add(New String() {Ten_Tot, SL_Tot, PT_Tot})
            thong_ke.Add(New String() {Ten_Kha, SL_Kha, PT_Kha})
            thong_ke.Add(New String() {Ten_TBK, SL_TBK, PT_TBK})
            thong_ke.Add(New String() {Ten_TB, SL_TB, PT_TB})
            thong_ke.Add(New String() {Ten_Yeu, SL_Yeu, PT_Yeu})
            thong_ke.Add(New String() {Ten_Kem, SL_Kem, PT_Kem})
            DungBaoCao("TaoBaoCao_DiemRenLuyenKy_new", thong_ke)
        End Sub

        ''' <summary>Độ rộng dùng được của trang (twip): khổ giấy theo chiều in trừ 2 cm lề.</summary>
        Public Function Do_rong_trang() As Double
            Dim ngan As Double, dai As Double
            Select Case PaperSize
                Case PaperKind.A3
                    ngan = 16838 : dai = 23811
                Case PaperKind.A5
                    ngan = 8391 : dai = 11906
                Case Else
                    ngan = 11906 : dai = 16838
            End Select
            Return If(Orientation = 2, dai, ngan) - 2 * gDonvi_do
        End Function

        Private Sub DungBaoCao(ByVal Ten_bao_cao As String, ByVal Thong_ke As List(Of String()))
            If c1r Is Nothing Then Throw New InvalidOperationException("Chưa gán báo cáo (c1r) để dựng " & Ten_bao_cao & ".")
            ' Dựng lại từ đầu mỗi lần gọi, nếu bộ báo cáo cho phép xoá.
            Try
                c1r.Clear()
            Catch ex As MissingMemberException
            End Try
            c1r.ReportName = Ten_bao_cao
            c1r.Layout.PaperSize = PaperSize
            c1r.Layout.Orientation = GiaTriEnum(c1r.Layout.GetType().GetProperty("Orientation").PropertyType, If(Orientation = 2, "Landscape", "Portrait"))
            c1r.Layout.MarginLeft = gDonvi_do
            c1r.Layout.MarginRight = gDonvi_do

            Dim W As Double = Do_rong_trang()
            Dim secHeader As Object = PhanBaoCao("Header")
            Dim secPageHeader As Object = PhanBaoCao("PageHeader")
            Dim secDetail As Object = PhanBaoCao("Detail")
            Dim secPageFooter As Object = PhanBaoCao("PageFooter")
            Dim secFooter As Object = PhanBaoCao("Footer")
            Dim y As Double

            '--- Phần đầu báo cáo: tên bộ, tên trường bên trái; các dòng tiêu đề ở giữa
            Dim rong_trai As Double = W * 0.45
            ThemTruong(secHeader, "Tieu_de_ten_bo", Tieu_de_ten_bo, 0, 0, rong_trai, Cao_dong, "CenterMiddle", False, 11, False).CanGrow = True
            ThemTruong(secHeader, "Tieu_de_ten_truong", Tieu_de_ten_truong, 0, Cao_dong, rong_trai, Cao_dong, "CenterMiddle", True, 11, False).CanGrow = True
            y = 2 * Cao_dong + 50
            Dim tieu_de() As String = {Tieu_de1, Tieu_de2, Tieu_de3, Tieu_de4}
            For i As Integer = 0 To tieu_de.Length - 1
                If tieu_de(i) <> "" Then
                    ThemTruong(secHeader, "Tieu_de" & (i + 1).ToString, tieu_de(i), 0, y, W, If(i = 0, 360, Cao_dong), "CenterMiddle", i < 2, If(i = 0, 14, 12), False).CanGrow = True
                    y += If(i = 0, 360, Cao_dong)
                End If
            Next
            secHeader.Height = Math.Max(HeaderHeight, y)

            '--- Tiêu đề cột và dòng chi tiết
            Dim cao_tieu_de As Double = PageHeaderHeight + PageHeaderHeight1
            Dim x As Double = 0
            For i As Integer = 0 To BaoCaoChiTiet.Count - 1
                Dim cot As BaoCaoChiTietTruong = BaoCaoChiTiet(i)
                Dim rong_cot As Double = cot.FieldSize * gDonvi_do
                Dim h As Double = If(cot.FieldHeight > 0, cot.FieldHeight, cao_tieu_de - cot.FieldTop)
                ThemTruong(secPageHeader, "TD_" & (i + 1).ToString, cot.FieldName, x, cot.FieldTop, rong_cot, h, "CenterMiddle", True, 10, True)
                cao_tieu_de = Math.Max(cao_tieu_de, cot.FieldTop + h)
                Dim f As Object = ThemTruong(secDetail, "CT_" & (i + 1).ToString, cot.FieldID, x, 0, rong_cot, DetailHeight, CanLe(cot.FieldAlign), False, 10, True)
                f.Calculated = (cot.FieldID <> "")
                ' Cột STT, mà dữ liệu không có: số thứ tự 1, 2, ... của các dòng được in (cộng dồn 1 qua từng dòng).
                If cot.FieldID = "STT" Then f.Text = "1" : f.RunningSum = GiaTriEnum(f.GetType().GetProperty("RunningSum").PropertyType, "Document")
                ' Ô dữ liệu giãn theo nội dung; cột ngày (Ngay_...) in dd/MM/yyyy, không kèm giờ.
                f.CanGrow = True
                If cot.FieldID.StartsWith("Ngay_") Then f.Format = "dd/MM/yyyy"
                x += rong_cot
            Next
            For i As Integer = 0 To BaoCaoGroup.Count - 1
                Dim nhom As BaoCaoChiTietTruong = BaoCaoGroup(i)
                Dim h As Double = If(nhom.FieldHeight > 0, nhom.FieldHeight, Cao_dong)
                ThemTruong(secPageHeader, "TDN_" & (i + 1).ToString, nhom.FieldName, nhom.FieldLeft, nhom.FieldTop, nhom.FieldSize * gDonvi_do, h, "CenterMiddle", True, 10, True)
                cao_tieu_de = Math.Max(cao_tieu_de, nhom.FieldTop + h)
            Next
            secPageHeader.Height = cao_tieu_de
            secDetail.Height = DetailHeight

            '--- Chân trang: số trang
            If PageFooterHeight > 0 Then
                Dim f As Object = ThemTruong(secPageFooter, "So_trang", """Trang "" & Page & ""/"" & Pages", 0, 0, W, PageFooterHeight, "CenterMiddle", False, 10, False)
                f.Calculated = True
            End If
            secPageFooter.Height = PageFooterHeight

            '--- Phần cuối: bảng thống kê (nếu có), nơi ký, chức danh và người ký
            y = 100
            If Thong_ke IsNot Nothing AndAlso Thong_ke.Count > 0 Then
                Dim rong() As Double = {4 * gDonvi_do, 2 * gDonvi_do, 2 * gDonvi_do}
                Dim tieu_de_tk() As String = {"Xếp loại", "Số lượng", "Tỷ lệ (%)"}
                Dim xk As Double = 0
                For k As Integer = 0 To 2
                    ThemTruong(secFooter, "TK_TD_" & (k + 1).ToString, tieu_de_tk(k), xk, y, rong(k), Cao_dong, "CenterMiddle", True, 10, True)
                    xk += rong(k)
                Next
                y += Cao_dong
                For r As Integer = 0 To Thong_ke.Count - 1
                    If PhanTu(Thong_ke(r), 0) = "" AndAlso PhanTu(Thong_ke(r), 1) = "" AndAlso PhanTu(Thong_ke(r), 2) = "" Then Continue For
                    xk = 0
                    For k As Integer = 0 To 2
                        ThemTruong(secFooter, "TK_" & (r + 1).ToString & "_" & (k + 1).ToString, PhanTu(Thong_ke(r), k), xk, y, rong(k), Cao_dong, If(k = 0, "LeftMiddle", "CenterMiddle"), False, 10, True)
                        xk += rong(k)
                    Next
                    y += Cao_dong
                Next
                y += 100
            End If

            Dim chuc_danh() As String = {Tieu_de_chuc_danh1, Tieu_de_chuc_danh2, Tieu_de_chuc_danh3, Tieu_de_chuc_danh4}
            Dim nguoi_ky() As String = {Tieu_de_nguoi_ky1, Tieu_de_nguoi_ky2, Tieu_de_nguoi_ky3, Tieu_de_nguoi_ky4}
            Dim cac_cot As New List(Of Integer)
            For k As Integer = 0 To 3
                If chuc_danh(k) <> "" OrElse nguoi_ky(k) <> "" Then cac_cot.Add(k)
            Next
            ' Các cột ký chia đều trang, dồn về bên phải, xếp từ phải sang trái như các mẫu in: người ký 1 ngoài cùng bên phải, dưới nơi ký, người ký 2 bên trái.
            Dim so_cot As Integer = cac_cot.Count
            Dim rong_ky As Double = W / Math.Max(so_cot, 2)
            If Tieu_de_noi_ky <> "" Then
                ThemTruong(secFooter, "Tieu_de_noi_ky", Tieu_de_noi_ky & ", ngày " & Now.Day.ToString & " tháng " & Now.Month.ToString & " năm " & Now.Year.ToString,
                           W - rong_ky, y, rong_ky, Cao_dong, "CenterMiddle", False, 11, False)
                y += Cao_dong
            End If
            If so_cot > 0 Then
                For j As Integer = 0 To so_cot - 1
                    Dim k As Integer = cac_cot(j)
                    Dim x_ky As Double = W - (j + 1) * rong_ky
                    ThemTruong(secFooter, "Tieu_de_chuc_danh" & (k + 1).ToString, chuc_danh(k), x_ky, y, rong_ky, Cao_dong, "CenterMiddle", True, 11, False)
                    ThemTruong(secFooter, "Tieu_de_nguoi_ky" & (k + 1).ToString, nguoi_ky(k), x_ky, y + 4 * Cao_dong, rong_ky, Cao_dong, "CenterMiddle", True, 11, False)
                Next
                y += 5 * Cao_dong
            End If
            secFooter.Height = Math.Max(FooterHeight, y)
        End Sub

        ''' <summary>Một phần (section) của báo cáo theo tên giá trị SectionTypeEnum.</summary>
        Private Function PhanBaoCao(ByVal Ten_phan As String) As Object
            Dim sections As Object = c1r.Sections
            Dim kieu As Type = sections.GetType().GetProperty("Item").GetIndexParameters()(0).ParameterType
            Return sections(GiaTriEnum(kieu, Ten_phan))
        End Function

        Private Function ThemTruong(ByVal sec As Object, ByVal Ten As String, ByVal Noi_dung As String, ByVal Trai As Double, ByVal Tren As Double,
                                    ByVal Rong As Double, ByVal Cao As Double, ByVal Can_le As String, ByVal Dam As Boolean, ByVal Co_chu As Single,
                                    ByVal Ke_khung As Boolean) As Object
            Dim f As Object = sec.Fields.Add(Ten, If(Noi_dung, ""), Trai, Tren, Rong, Cao)
            Dim kieu_can_le As Type = f.GetType().GetProperty("Align").PropertyType
            Dim can_le_truong As Object
            Select Case Can_le
                Case "LeftMiddle" : can_le_truong = GiaTriEnum(kieu_can_le, "LeftMiddle", "LeftTop", "Left", "Near")
                Case "RightMiddle" : can_le_truong = GiaTriEnum(kieu_can_le, "RightMiddle", "RightTop", "Right", "Far")
                Case Else : can_le_truong = GiaTriEnum(kieu_can_le, "CenterMiddle", "CenterCenter", "CenterTop", "Center")
            End Select
            If can_le_truong IsNot Nothing Then f.Align = can_le_truong
            f.Font.Name = Ten_font
            f.Font.Size = Co_chu
            f.Font.Bold = Dam
            If Ke_khung Then
                Dim vien As Object = GiaTriEnum(f.GetType().GetProperty("BorderStyle").PropertyType, "Solid")
                If vien IsNot Nothing Then f.BorderStyle = vien
                f.BorderColor = Color.Black
            End If
            Return f
        End Function

        ''' <summary>0 căn trái, 1 và 2 căn giữa (các hàm gọi dùng 2 cho "căn giữa"), số khác căn phải.</summary>
        Private Shared Function CanLe(ByVal FieldAlign As Integer) As String
            Select Case FieldAlign
                Case 0 : Return "LeftMiddle"
                Case 1, 2 : Return "CenterMiddle"
                Case Else : Return "RightMiddle"
            End Select
        End Function

        ''' <summary>Giá trị đầu tiên trong các tên cho trước mà kiểu enum Kieu có; Nothing nếu không có tên nào.</summary>
        Private Shared Function GiaTriEnum(ByVal Kieu As Type, ByVal ParamArray Ten() As String) As Object
            For Each t As String In Ten
                For Each n As String In [Enum].GetNames(Kieu)
                    If String.Equals(n, t, StringComparison.OrdinalIgnoreCase) Then Return [Enum].Parse(Kieu, n)
                Next
            Next
            Return Nothing
        End Function

        Private Shared Function TachDong(ByVal s As String) As String()
            If String.IsNullOrEmpty(s) Then Return New String() {}
            Return s.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf).TrimEnd(ControlChars.Lf).Split(ControlChars.Lf)
        End Function

        Private Shared Function PhanTu(ByVal a() As String, ByVal i As Integer) As String
            If a Is Nothing OrElse i >= a.Length OrElse a(i) Is Nothing Then Return ""
            Return a(i)
        End Function
    End Class
End Namespace

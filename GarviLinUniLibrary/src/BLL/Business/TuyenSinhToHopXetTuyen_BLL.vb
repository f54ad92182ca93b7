Imports GarviLin.Entity.Entity
Imports GarviLin.Machine

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Tổ hợp xét tuyển của các ngành tuyển sinh theo năm.</summary>
    Public Class TuyenSinhToHopXetTuyen_BLL

        Public Sub New()
        End Sub

        Public Function Load_TuyenSinhToHopXetTuyen_List(ByVal Nam_tuyen_sinh As Integer) As DataTable
            ' Only the combinations of the given admission year are loaded. The LEFT JOIN keeps
            ' combinations whose major has no svNganh row.
            Return UDB.SelectTable("SELECT T.ID_to_hop_xet_tuyen, T.ID_nganh_tuyen_sinh, T.Nam_tuyen_sinh, T.Ma_to_hop, T.Ten_to_hop_xet_tuyen, T.M1, T.M2, T.M3," &
                                   " T.HS1, T.HS2, T.HS3, T.Diem_xet_tuyen_THPT, T.Diem_xet_tuyen_HB, N.Ma_nganh, N.Ten_nganh" &
                                   " FROM svTuyenSinhToHopXetTuyen T LEFT JOIN svNganh N ON N.ID_nganh = T.ID_nganh_tuyen_sinh" &
                                   " WHERE T.Nam_tuyen_sinh = @Nam ORDER BY N.Ma_nganh, T.Ma_to_hop", "@Nam", Nam_tuyen_sinh)
        End Function

        ''' <summary>
        ''' The code is trimmed and Nothing becomes "", the same way ThamSo stores it, so " A00" is
        ''' checked as "A00".
        ''' </summary>
        Public Function CheckExist_TuyenSinhToHopXetTuyen(ByVal ID_nganh_tuyen_sinh As Integer, ByVal Nam_tuyen_sinh As Integer, ByVal Ma_to_hop As String) As Boolean
            Return CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svTuyenSinhToHopXetTuyen WHERE ID_nganh_tuyen_sinh = @ID_nganh AND Nam_tuyen_sinh = @Nam AND Ma_to_hop = @Ma",
                                           "@ID_nganh", ID_nganh_tuyen_sinh, "@Nam", Nam_tuyen_sinh, "@Ma", If(Ma_to_hop, "").Trim)) > 0
        End Function

        ''' <summary>
        ''' The three counts are added, so a use in any one table makes the result True.
        ''' svHoSoTuyenSinh is checked on both of its combination columns.
        ''' </summary>
        Public Function CheckExist_ToHopXetTuyen_TuyenSinh(ByVal ID_to_hop_xet_tuyen As Integer) As Boolean
            ' Tổ hợp đã có thí sinh đăng ký hoặc trúng tuyển, hay hồ sơ nhập từ tệp dùng đến.
            Return CInt(UDB.ExecuteScalar("SELECT (SELECT COUNT(*) FROM svTuyenSinhDangKyXetTuyen WHERE ID_to_hop_xet_tuyen = @ID)" &
                                           " + (SELECT COUNT(*) FROM svHoSoTuyenSinh WHERE ID_to_hop_xet_tuyen = @ID OR ID_to_hop_xet_tuyen1 = @ID)" &
                                           " + (SELECT COUNT(*) FROM svHoSoTuyenSinhKDCN WHERE ID_to_hop_xet_tuyen = @ID)", "@ID", ID_to_hop_xet_tuyen)) > 0
        End Function

        ''' <summary>
        ''' The caller passes the source year, and the method checks year + 1: passing N looks for
        ''' combinations already stored under N + 1.
        ''' </summary>
        Public Function CheckExist_ToHopXetTuyen_SaoChep(ByVal Nam_tuyen_sinh As Integer) As Boolean
            ' Sao chép sang năm sau: năm sau đã có tổ hợp thì không chép.
            Return CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svTuyenSinhToHopXetTuyen WHERE Nam_tuyen_sinh = @Nam", "@Nam", Nam_tuyen_sinh + 1)) > 0
        End Function

        Public Function Insert_TuyenSinhToHopXetTuyen(ByVal ToHop As TuyenSinhToHopXetTuyen) As Integer
            ' ThamSo supplies all twelve name/value pairs, in the order the parameter names
            ' appear.
            Return UDB.InsertIdentity("INSERT INTO svTuyenSinhToHopXetTuyen (ID_nganh_tuyen_sinh, Nam_tuyen_sinh, Ma_to_hop, Ten_to_hop_xet_tuyen, M1, M2, M3, HS1, HS2, HS3," &
                                       " Diem_xet_tuyen_THPT, Diem_xet_tuyen_HB) VALUES (@ID_nganh, @Nam, @Ma, @Ten, @M1, @M2, @M3, @HS1, @HS2, @HS3, @THPT, @HB)",
                                       ThamSo(ToHop))
        End Function

        Public Sub Update_TuyenSinhToHopXetTuyen(ByVal ToHop As TuyenSinhToHopXetTuyen, ByVal ID_to_hop_xet_tuyen As Integer)
            ' The entity's twelve pairs are copied into a list so the @ID pair can be added after
            ' them.
            Dim args As New List(Of Object)(ThamSo(ToHop))
            args.Add("@ID")
            args.Add(ID_to_hop_xet_tuyen)
            UDB.ExecuteSQL("UPDATE svTuyenSinhToHopXetTuyen SET ID_nganh_tuyen_sinh = @ID_nganh, Nam_tuyen_sinh = @Nam, Ma_to_hop = @Ma, Ten_to_hop_xet_tuyen = @Ten," &
                           " M1 = @M1, M2 = @M2, M3 = @M3, HS1 = @HS1, HS2 = @HS2, HS3 = @HS3, Diem_xet_tuyen_THPT = @THPT, Diem_xet_tuyen_HB = @HB" &
                           " WHERE ID_to_hop_xet_tuyen = @ID", args.ToArray())
        End Sub

        Public Sub Update_ToHopXetTuyen_DiemXetTuyen(ByVal ID_to_hop_xet_tuyen As Integer, ByVal Diem_xet_tuyen_THPT As Double, ByVal Diem_xet_tuyen_HB As Double)
            ' Changes only the two cut-off scores and leaves every other column as it is.
            UDB.ExecuteSQL("UPDATE svTuyenSinhToHopXetTuyen SET Diem_xet_tuyen_THPT = @THPT, Diem_xet_tuyen_HB = @HB WHERE ID_to_hop_xet_tuyen = @ID",
                           "@THPT", Diem_xet_tuyen_THPT, "@HB", Diem_xet_tuyen_HB, "@ID", ID_to_hop_xet_tuyen)
        End Sub

        Public Sub Delete_TuyenSinhToHopXetTuyen(ByVal ID_to_hop_xet_tuyen As Integer)
            ' Deletes with no usage check; CheckExist_ToHopXetTuyen_TuyenSinh is not called here.
            UDB.ExecuteSQL("DELETE FROM svTuyenSinhToHopXetTuyen WHERE ID_to_hop_xet_tuyen = @ID", "@ID", ID_to_hop_xet_tuyen)
        End Sub

        ' Cặp tham số các cột ghi từ thực thể.
        Private Shared Function ThamSo(ByVal ToHop As TuyenSinhToHopXetTuyen) As Object()
            ' Returns alternating parameter names and values. Nothing text fields become "", and
            ' the combination code is also trimmed, matching CheckExist_TuyenSinhToHopXetTuyen.
            ' Numeric fields pass through unchanged.
            Return New Object() {"@ID_nganh", ToHop.ID_nganh_tuyen_sinh, "@Nam", ToHop.Nam_tuyen_sinh, "@Ma", If(ToHop.Ma_to_hop, "").Trim,
                                 "@Ten", If(ToHop.Ten_to_hop_xet_tuyen, ""), "@M1", If(ToHop.M1, ""), "@M2", If(ToHop.M2, ""), "@M3", If(ToHop.M3, ""),
                                 "@HS1", ToHop.HS1, "@HS2", ToHop.HS2, "@HS3", ToHop.HS3, "@THPT", ToHop.Diem_xet_tuyen_THPT, "@HB", ToHop.Diem_xet_tuyen_HB}
        End Function
    End Class
End Namespace

Imports GarviLin.Machine

Namespace Global.GarviLin.BLL.Business
    ''' <summary>Phòng ký túc xá.</summary>
    Public Class PhongKyTucXa_BLL
        Public Sub New()
        End Sub

        ''' <summary>
        ''' A missing building is returned as 0 and '', so rows without a building group together in
        ''' the ordering. Ten_co_so and Ten_tang are labels built from the numbers.
        ''' </summary>
        Public Function DanhSachPhongKTX() As DataTable
            ' Sorted by campus, building and floor: frmPhongHocList builds its tree by comparing each row with the one before.
            Return UDB.SelectTable("SELECT P.ID_phong_ktx, P.ID_co_so, CONCAT('Cơ sở ', P.ID_co_so) AS Ten_co_so, IFNULL(P.ID_nha_ktx, 0) AS ID_nha_ktx, IFNULL(N.Ten_nha, '') AS Ten_nha," &
                                   " P.ID_tang, CONCAT('Tầng ', P.ID_tang) AS Ten_tang, P.So_phong_ktx, P.Suc_chua, P.Thiet_bi" &
                                   " FROM svPhongKyTucXa P LEFT JOIN svToaNhaKyTucXa N ON N.ID_nha_ktx = P.ID_nha_ktx" &
                                   " ORDER BY P.ID_co_so, IFNULL(P.ID_nha_ktx, 0), P.ID_tang, P.So_phong_ktx")
        End Function

        ''' <summary>
        ''' An unknown id returns a new entity with its default values, not Nothing.
        ''' </summary>
        Public Function GetPhongKyTucXa(ByVal ID_phong_ktx As Integer) As GarviLin.Entity.Entity.PhongKyTucXa
            Dim obj As New GarviLin.Entity.Entity.PhongKyTucXa
            Dim dt As DataTable = UDB.SelectTable("SELECT ID_phong_ktx, ID_co_so, IFNULL(ID_nha_ktx, 0) AS ID_nha_ktx, ID_tang, So_phong_ktx FROM svPhongKyTucXa WHERE ID_phong_ktx = @ID", "@ID", ID_phong_ktx)
            If dt.Rows.Count > 0 Then
                obj.ID_phong_ktx = CInt(dt.Rows(0)("ID_phong_ktx"))
                obj.ID_co_so = CInt(dt.Rows(0)("ID_co_so"))
                obj.ID_nha_ktx = CInt(dt.Rows(0)("ID_nha_ktx"))
                obj.ID_tang = CInt(dt.Rows(0)("ID_tang"))
                obj.So_phong_ktx = dt.Rows(0)("So_phong_ktx").ToString
            End If
            Return obj
        End Function

        ''' <summary>
        ''' IFNULL makes a NULL building compare equal to 0, so callers pass 0 for "no building".
        ''' The same room number on another campus, building or floor counts as a different room.
        ''' </summary>
        Public Function CheckExist_TenPhongKyTucXa(ByVal ID_co_so As Integer, ByVal ID_nha_ktx As Integer, ByVal ID_tang As Integer, ByVal So_phong_ktx As String) As Boolean
            Return CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM svPhongKyTucXa WHERE ID_co_so = @ID_co_so AND IFNULL(ID_nha_ktx, 0) = @ID_nha_ktx AND ID_tang = @ID_tang AND So_phong_ktx = @So_phong_ktx",
                                          "@ID_co_so", ID_co_so, "@ID_nha_ktx", ID_nha_ktx, "@ID_tang", ID_tang, "@So_phong_ktx", If(So_phong_ktx, ""))) > 0
        End Function

        ''' <summary>
        ''' ID_nha_ktx is written as given, so 0 is stored as 0, not NULL; the reads above treat
        ''' both alike.
        ''' </summary>
        Public Function Insert_PhongKyTucXa(ByVal obj As GarviLin.Entity.Entity.PhongKyTucXa) As Integer
            Return UDB.InsertIdentity("INSERT INTO svPhongKyTucXa (ID_co_so, ID_nha_ktx, ID_tang, So_phong_ktx) VALUES (@ID_co_so, @ID_nha_ktx, @ID_tang, @So_phong_ktx)",
                                      "@ID_co_so", obj.ID_co_so, "@ID_nha_ktx", obj.ID_nha_ktx, "@ID_tang", obj.ID_tang, "@So_phong_ktx", If(obj.So_phong_ktx, ""))
        End Function

        ''' <summary>
        ''' The row is chosen by the ID_phong_ktx argument; obj.ID_phong_ktx is not used.
        ''' </summary>
        Public Function Update_PhongHocKyTucXa(ByVal obj As GarviLin.Entity.Entity.PhongKyTucXa, ByVal ID_phong_ktx As Integer) As Integer
            Return UDB.ExecuteSQL("UPDATE svPhongKyTucXa SET ID_co_so = @ID_co_so, ID_nha_ktx = @ID_nha_ktx, ID_tang = @ID_tang, So_phong_ktx = @So_phong_ktx WHERE ID_phong_ktx = @ID",
                                  "@ID_co_so", obj.ID_co_so, "@ID_nha_ktx", obj.ID_nha_ktx, "@ID_tang", obj.ID_tang, "@So_phong_ktx", If(obj.So_phong_ktx, ""), "@ID", ID_phong_ktx)
        End Function

        ''' <summary>
        ''' Only the room row is deleted. Stay rows that reference it still load, through the LEFT
        ''' JOINs, with an empty room number.
        ''' </summary>
        Public Function Delete_PhongKyTucXa(ByVal ID_phong_ktx As Integer) As Integer
            Return UDB.ExecuteSQL("DELETE FROM svPhongKyTucXa WHERE ID_phong_ktx = @ID", "@ID", ID_phong_ktx)
        End Function
    End Class
End Namespace

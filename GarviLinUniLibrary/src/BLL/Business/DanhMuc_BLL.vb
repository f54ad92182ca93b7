Imports GarviLin.Machine

Namespace Global.GarviLin.BLL.Business
    ''' <summary>
    ''' Các danh mục dùng chung: câu SELECT người gọi đưa vào (chạy nguyên văn qua UDB), danh mục
    ''' theo bảng/khóa/tên, câu lệnh thay đổi, và ngày giờ của máy chủ.
    ''' </summary>
    Public Class DanhMuc_BLL

        ''' <summary>Chạy câu SELECT của người gọi, trả về bảng kết quả.</summary>
        Public Function LoadDanhMuc(ByVal sql As String) As DataTable
            Return UDB.SelectTable(sql)
        End Function

        ''' <summary>Chạy câu SELECT của người gọi, trả về bảng kết quả.</summary>
        Public Function DanhMuc_Load(ByVal sql As String) As DataTable
            Return UDB.SelectTable(sql)
        End Function

        ''' <summary>Danh mục hai cột (khóa, tên) của một bảng, xếp theo tên.</summary>
        Public Function DanhMuc_Load(ByVal TableName As String, ByVal FieldID As String, ByVal FieldName As String) As DataTable
            Return UDB.SelectTable("SELECT " & TenCot(FieldID) & ", " & TenCot(FieldName) & " FROM " & TenCot(TableName) &
                                   " ORDER BY " & TenCot(FieldName))
        End Function

        ''' <summary>Chạy câu lệnh thay đổi dữ liệu của người gọi; trả về số dòng bị ảnh hưởng.</summary>
        Public Function Execute(ByVal sql As String) As Integer
            Return UDB.ExecuteSQL(sql)
        End Function

        ''' <summary>
        ''' Cập nhật một dòng của bảng TableName có FieldID = ID: các cặp tên cột, giá trị tiếp theo.
        ''' Chuỗi rỗng đưa cột về giá trị mặc định (NULL với cột ngày).
        ''' </summary>
        Public Function DanhMuc_Update(ByVal TableName As String, ByVal FieldID As String, ByVal ID As Object, ByVal ParamArray FieldValues() As Object) As Integer
            Dim sets As New List(Of String)
            Dim args As New List(Of Object)
            For i As Integer = 0 To FieldValues.Length - 2 Step 2
                Dim Cot As String = TenCot(CStr(FieldValues(i)))
                Dim v As Object = FieldValues(i + 1)
                If v Is Nothing OrElse IsDBNull(v) OrElse (TypeOf v Is String AndAlso CStr(v) = "") Then
                    ' Giá trị rỗng: cột trở về mặc định của nó (NULL với cột ngày).
                    sets.Add(Cot & " = DEFAULT(" & Cot & ")")
                Else
                    Dim p As String = "@p" & (i \ 2).ToString
                    sets.Add(Cot & " = " & p)
                    args.Add(p) : args.Add(v)
                End If
            Next
            If sets.Count = 0 Then Return 0
            args.Add("@ID") : args.Add(ID)
            Return UDB.ExecuteSQL("UPDATE " & TenCot(TableName) & " SET " & String.Join(", ", sets) & " WHERE " & TenCot(FieldID) & " = @ID", args.ToArray)
        End Function

        ''' <summary>Ngày giờ hiện tại của máy chủ dữ liệu.</summary>
        Public Function GetDateServer() As Date
            Return CDate(UDB.ExecuteScalar("SELECT NOW()"))
        End Function

        ''' <summary>Mã hệ đào tạo (Ma_he) của một hệ.</summary>
        Public Function getMa_He(ByVal ID_he As Integer) As String
            Return Gia_tri(UDB.ExecuteScalar("SELECT Ma_he FROM svHe WHERE ID_he = @ID_he", "@ID_he", ID_he))
        End Function

        ''' <summary>Mã ngành (Ma_nganh) của một ngành.</summary>
        Public Function getMa_nganh(ByVal ID_nganh As Integer) As String
            Return Gia_tri(UDB.ExecuteScalar("SELECT Ma_nganh FROM svNganh WHERE ID_nganh = @ID_nganh", "@ID_nganh", ID_nganh))
        End Function

        ''' <summary>Ngành (ID_nganh) của một chuyên ngành; 0 khi không có.</summary>
        Public Function getID_nganh(ByVal ID_chuyen_nganh As Integer) As Integer
            Dim v As String = Gia_tri(UDB.ExecuteScalar("SELECT ID_nganh FROM svChuyenNganh WHERE ID_chuyen_nganh = @ID_chuyen_nganh", "@ID_chuyen_nganh", ID_chuyen_nganh))
            Return If(v = "", 0, CInt(v))
        End Function

        Private Shared Function Gia_tri(ByVal v As Object) As String
            If v Is Nothing OrElse IsDBNull(v) Then Return ""
            Return v.ToString.Trim
        End Function

        ' Tên bảng/cột do chương trình đặt: chỉ giữ chữ, số, gạch dưới và dấu chấm.
        Protected Shared Function TenCot(ByVal Ten As String) As String
            Return System.Text.RegularExpressions.Regex.Replace(If(Ten, ""), "[^\w.]", "")
        End Function
    End Class
End Namespace

Imports System
Imports System.IO
Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.Win32
Imports System.Security.Cryptography
Imports System.Web.Mail
Imports System.Runtime.InteropServices
Imports ADODB
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1ReportDesigner
Imports C1.Win.C1Report
Imports GarviLin.UniLibrary
Imports System.Drawing.Printing
Imports System.Drawing
Imports System.Windows.Forms
Imports GarviLin.BLL.Business
Imports GarviLin.BLL.System
Imports GarviLin.Client.Extractor
Imports GarviLin.Client.Masters
Imports GarviLin.Client.Main
Imports GarviLin.Client.Reports
Imports GarviLin.Machine
Imports FenroVel.Extractor

''' <summary>
''' Fields in this module are shared by every form, so a change made by one form is seen by all
''' readers.
''' </summary>
Partial Module mdlCommon

#Region "Các biến dùng chung"


    Public gobjSettings As New GarviLin.Entity.Entity.ThietLap
    Public gConStr As String
    Public gCsdl As String
    Public gLoggedIn As Boolean
    Public gDuongDan As String
    Public gRnd As String
    Public gEnumReportType As GarviLin.Entity.Constants.Report_Type
    Public gblnFromAdmin As Boolean
    Public gblnFromStude As Boolean
    Public gblnFromMarks As Boolean
    Public gblnFromMark_Granduate As Boolean
    Public gblnFromFinance As Boolean
    Public gblnFromArticle As Boolean

    Public gInputWinDir As String

    Public gServerName As String
    Public gDBName As String
    Public gItemText As String
    Public gServerAdd As Boolean

    Public strTableName As String

#End Region


#Region "Get các kết nối trong thư mục ẩn"
    Public commonPath As String
    Public commonCdPath As String
    Public commonSelectCdPath As String
    ''' <summary>
    ''' Reads the three paths only when Drive_Check("N") returns 1; otherwise the globals keep their
    ''' previous values.
    ''' </summary>
    Public Sub Path_SelectCd()
        Dim conn As New ADODB.Connection()
        Dim selectRecord As ADODB.Recordset
        Dim i As Integer
        Dim j As Integer

        i = Drive_Check("N")
        If i = 1 Then
            j = 1
BeginLine:
            selectRecord = New Recordset()
            conn.Open("Provider=MSDASQL.1;Driver={Microsoft Access Driver (*.mdb)};DBQ=N:\Path_scanform.mdb;ReadOnly=True;Persist Security Info=True;User ID=admin;Password=YOUR_PASSWORD;Jet OLEDB:System database=" & "N:\Scanform.mdw", "admin", "YOUR_PASSWORD", 0)
            ' Cursor type 3 and lock type 3 are the ADO values for a static cursor with optimistic
            ' locking.
            Try
                selectRecord.Open("Select * from Pathselect", conn, 3, 3)
                Do Until selectRecord.EOF
                    ' The body runs at most once per row because of Exit While, and only while j is at
                    ' most Fields.Count - 1. Since j rises by one per row, only the first Fields.Count
                    ' - 1 rows assign, and the last of those wins. With three fields, rows 1 and 2
                    ' assign and row 2's paths remain.
                    While j <= selectRecord.Fields.Count - 1
                        commonPath = selectRecord.Fields(0).Value
                        commonCdPath = selectRecord.Fields(1).Value
                        commonSelectCdPath = selectRecord.Fields(2).Value
                        j = j + 1
                        Exit While
                    End While
                    selectRecord.MoveNext()
                Loop
            Finally
                conn.Close()
            End Try
        End If

    End Sub
    Public commonFCFile As String
    Public commonPassFileExcel As String
    ''' <summary>
    ''' Follows the same pattern as Path_SelectCd, but only the first field of each row is read,
    ''' into commonFCFile.
    ''' </summary>
    Public Sub Path_commonFCFile()
        Dim conn As New ADODB.Connection()
        Dim rsExture As ADODB.Recordset
        Dim i As Integer
        Dim j As Integer
        i = Drive_Check("N")
        If i = 1 Then
            j = 1
BeginLine:
            rsExture = New Recordset
            conn.Open("Provider=MSDASQL.1;Driver={Microsoft Access Driver (*.mdb)};DBQ=N:\Path_scanform.mdb;ReadOnly=True;Persist Security Info=True;User ID=admin;Password=YOUR_PASSWORD;Jet OLEDB:System database=" & "N:\Scanform.mdw", "admin", "YOUR_PASSWORD", 0)
            Try
                rsExture.Open("Select * from Duongdantep", conn, 3, 3)
                Do Until rsExture.EOF
                    While j <= rsExture.Fields.Count - 1
                        commonFCFile = rsExture.Fields(0).Value
                        j = j + 1
                        Exit While
                    End While
                    rsExture.MoveNext()
                Loop
            Finally
                conn.Close()
            End Try
        End If
    End Sub
    Public m_FindComDial As OpenFileDialog

#End Region

#Region "CDTool"
    Public Class Drive
        ' Function returns TRUE if driveLetter refers to valid CD-ROM; FALSE otherwise
        ' driveLetter  drive letter (may include colon, e.g. "D:")
        Declare Function IsCDRomDrive Lib "vb40016.dll" (ByVal driveLetter As String) As Boolean
    End Class
    Public Class Media
        ' Copies files from intputDir directory on hard drive to installation
        ' device drive.  (E.g., copies files from c:\setup\win to d:\win.)
        ' inputDir The base directory on the hard drive where the files are
        '          located.  This should not include the device drive.
        ' outputDir The device drive letter which will be combined with the
        '           input directory to create the destination directory.
        ' Return Returns the error code of the attempted file copy.  A return
        '        of 0 indicates there was no error.  A negative number indicates
        '        an internal failure or error.  If a positive value is returned
        '        it represents a win32 error code.
        ' Example:
        '  lResult = FileCopy("c:\setup\win","d:")
        '      copies files from c:\setup\win to d:\win
        Declare Function FileCopy Lib "vb40016.dll" (ByVal inputDir As String, ByVal outputDir As String) As Integer
    End Class
#End Region

#Region "Lớp UC"

    Public gStrServer As String
    Public gStrCatalog As String
    Public gStrUid As String
    Public gStrPass As String
    Public gMaTinh As String
    Public gMaTruong As String

    ''' <summary>
    ''' Loads settings from the row with ID '001'. Field 0 is skipped and fields 1 to 6 fill
    ''' gStrServer through gMaTruong in declaration order, so the table needs at least seven fields.
    ''' </summary>
    Public Sub Path_UC()
        Dim conn As New ADODB.Connection()
        Dim rsUC As ADODB.Recordset
        Dim i As Integer
        Dim j As Integer
        i = Drive_Check("N")
        If i = 1 Then
            j = 1
BeginLine:
            rsUC = New Recordset

            conn.Open("Provider=MSDASQL.1;Driver={Microsoft Access Driver (*.mdb)};DBQ=N:\Path_scanform.mdb;ReadOnly=True;Persist Security Info=True;User ID=admin;Password=YOUR_PASSWORD;Jet OLEDB:System database=" & "N:\Scanform.mdw", "admin", "YOUR_PASSWORD", 0)
            Try
                rsUC.Open("Select * from PathUC where ID='001'", conn, 3, 3)
                Do Until rsUC.EOF
                    While j <= rsUC.Fields.Count - 1
                        gStrServer = rsUC.Fields(1).Value
                        gStrCatalog = rsUC.Fields(2).Value
                        gStrUid = rsUC.Fields(3).Value
                        gStrPass = rsUC.Fields(4).Value
                        gMaTinh = rsUC.Fields(5).Value
                        gMaTruong = rsUC.Fields(6).Value

                        j = j + 1
                        Exit While
                    End While
                    rsUC.MoveNext()
                Loop
            Finally
                conn.Close()
            End Try
        End If
    End Sub

#End Region

#Region "Method dùng chung"
    ''' <summary>
    ''' Đổ dữ liệu lên combo báo cáo tổng kết
    ''' </summary>
    ''' <param name="cboBox">Name </param>
    ''' <param name="dtview">dataview</param>
    ''' <param name="strValue">Value Member</param>
    ''' <param name="strDisplay">Display Member</param>
    ''' <param name="Name">Tên đối tượng</param>
    Public Sub FillCombo(ByVal cboBox As System.Windows.Forms.ComboBox, ByVal dtview As DataView, ByVal strValue As String, ByVal strDisplay As String, ByVal Name As String)
        ' Same as the overload above, except the placeholder shows Name; its value is still a
        ' single space, which is how callers tell it apart.
        Dim NewRow As DataRowView
        dtview.Sort = strDisplay.Trim()
        NewRow = dtview.AddNew()
        NewRow.BeginEdit()
        NewRow(strDisplay) = Name
        NewRow(strValue) = " "
        NewRow.EndEdit()
        cboBox.DataSource = dtview
        cboBox.ValueMember = strValue.Trim()
        cboBox.DisplayMember = strDisplay.Trim()
    End Sub

    ''' <summary>
    ''' The sort is set on DefaultView while the table itself is bound. Binding a DataTable goes
    ''' through its DefaultView, so both the sort and the added placeholder row show.
    ''' </summary>
    Public Sub FillCombo(ByVal cboBox As System.Windows.Forms.ComboBox, ByVal rs As ADODB.Recordset, ByVal strValue As String, ByVal strDisplay As String)
        Dim dt As DataTable
        Dim NewRow As DataRow
        dt = New DataTable()
        dt.Clear()
        dt = ConvertFromADODB(rs)
        dt.DefaultView.Sort = strDisplay.Trim()
        NewRow = dt.NewRow()
        NewRow(strValue) = " "
        NewRow(strDisplay) = " "
        dt.Rows.Add(NewRow)
        dt.AcceptChanges()
        cboBox.DataSource = dt
        cboBox.ValueMember = strValue.Trim()
        cboBox.DisplayMember = strDisplay.Trim()
    End Sub

    Public Sub FillCombo(ByVal cboBox As System.Windows.Forms.ComboBox, ByVal rs As ADODB.Recordset, ByVal strValue As String, ByVal strDisplay As String, ByVal Name As String)
        Dim dt As DataTable
        Dim NewRow As DataRow
        dt = New DataTable()
        dt.Clear()
        dt = ConvertFromADODB(rs)
        dt.DefaultView.Sort = strDisplay.Trim()
        NewRow = dt.NewRow()
        NewRow(strValue) = " "
        NewRow(strDisplay) = Name
        dt.Rows.Add(NewRow)
        dt.AcceptChanges()
        cboBox.DataSource = dt
        cboBox.ValueMember = strValue.Trim()
        cboBox.DisplayMember = strDisplay.Trim()
    End Sub

    ''' <summary>
    ''' Format dữ liệu cho Comboxbox
    ''' </summary>
    Public Sub LoadCBO(ByVal cboBox As System.Windows.Forms.ComboBox)
        With cboBox
            ' With OwnerDrawFixed, items are painted only if a DrawItem handler is attached.
            .DrawMode = DrawMode.OwnerDrawFixed
            .ForeColor = Color.Blue
            .Font = New Font("Arial", 9, FontStyle.Regular)
            ' DropDownList allows only listed items; typed text is not accepted.
            .DropDownStyle = ComboBoxStyle.DropDownList
            .DropDownWidth = 200
            .MaxDropDownItems = 20
            .IntegralHeight = False
        End With
    End Sub

    ''' <summary>
    ''' Định dạng ngày tháng, định dạng:mm/dd/yy hoặc dd/mm/yy (vì sql server và access chuyển cùng 1 ngày mà có định dạng khác nhau)
    ''' </summary>
    Public Function FomartDate(ByVal strDate As String) As String
        ' Splits on "/" and rejoins only the first three parts, keeping their original order; day
        ' and month are never swapped. Example: " 05/12/2001 " gives "05/12/2001". Fewer than
        ' three parts throws IndexOutOfRangeException.
        Dim strResult As String
        Dim arrDate() As String
        arrDate = Split(strDate.Trim(), "/")
        strResult = arrDate(0) + "/" + arrDate(1) + "/" + arrDate(2)
        Return strResult
    End Function

    'doi sang chu hoa
    Public Function CapitalChar(ByVal s As String) As String
        ' Capitalises the first letter of each space-separated word and lower-cases the rest, e.g.
        ' "nguyEN vAN a" gives "Nguyen Van A". Runs of spaces are skipped, and an empty string
        ' gives an empty result.
        Dim rv As String = ""
        Dim arraCharSpace() As String
        arraCharSpace = s.Trim().Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
        For i As Integer = 0 To arraCharSpace.Length - 1
            rv = rv & arraCharSpace(i).Substring(0, 1).ToUpper + arraCharSpace(i).Substring(1, arraCharSpace(i).Trim().Length - 1).ToLower & " "
        Next
        Return rv.Trim
    End Function
    'đổi sang in hoa
    Public Function UpperChar(ByVal s As String) As String
        Return s.ToUpper.Trim
    End Function

#End Region

#Region "Các thao tác trên controls"

    Public Sub XoaFileImportTemp()
    End Sub

    ''' <summary>
    ''' Hiển thị giá trị dưới dạng tiền VNĐ
    ''' </summary>
    Public Function ReversalDecimalPlaces(ByVal iTien As Double) As String
        Dim iResult As New Object
        ' The "{0:C}" output follows the current culture. After "$" is removed, the last character
        ' is cut before " VNĐ" is appended. Under en-US, 1234.5 becomes "$1,234.50" and then
        ' "1,234.5 VNĐ".
        iResult = String.Format("{0:C}", iTien)
        Dim rv As String = iResult.ToString.Replace("$", "")
        Return rv.Substring(0, rv.Trim.Length - 1) & " VNĐ"
    End Function
    ''' <summary>
    ''' Hiển thị giá trị dưới dạng tiền bình thường
    ''' </summary>
    Public Function MoneyNormal(ByVal iTien As Double) As String
        Dim iResult As New Object
        ' "#,##0" rounds to a whole number and inserts the culture's group separator. Under en-US,
        ' 5 gives "5" and 1234567.8 gives "1,234,568".
        iResult = String.Format("{0:#,##0}", iTien)
        Return iResult.ToString.Replace(",", ",")
    End Function

    ''' <summary>
    ''' Xóa phần tử trên Combobox
    ''' </summary>
    ''' <param name="frm">Tên form</param>
    Public Sub HandleCombo_Delkey(ByVal frm As Form)
        ' The Object overload empties the focused list combo, in panels, group boxes and tabs too.
        HandleCombo_Delkey(CObj(frm))
        Dim ctl As Control
        For Each ctl In frm.Controls
            If TypeOf ctl Is System.Windows.Forms.ComboBox Then   'kiem tra neu la ComboBox
                ' A combo with no selection gets two spaces as its text.
                If CType(ctl, System.Windows.Forms.ComboBox).SelectedIndex = -1 Then CType(ctl, System.Windows.Forms.ComboBox).Text = "  "
            End If
        Next ctl
    End Sub

    ''' <summary>
    ''' Xóa phần tử trên Combobox
    ''' </summary>
    ''' <param name="tab">Tên tabcontrol</param>
    Public Sub HandleCombo_Delkey(ByVal tab As TabPage)
        Dim ctl As Control
        For Each ctl In tab.Controls
            If TypeOf ctl Is System.Windows.Forms.ComboBox Then     'kiem tra neu la ComboBox
                If CType(ctl, System.Windows.Forms.ComboBox).SelectedIndex = -1 Then CType(ctl, System.Windows.Forms.ComboBox).Text = "  "
            End If
        Next ctl
    End Sub

#End Region

#Region "Majo"
    Public m_ocx As mdsiComServer.ComServer
    Public m_hDevice As Integer
#End Region

#Region "Thiết lập quyền truy cập"

#End Region

#Region "Vẽ"

#End Region

#Region "Phân quyền"
    Public Sub CreateFormFile(ByVal MaNhom As String)
    End Sub

#End Region

#Region "Method dùng chung"
    Public Sub SetQuyenTruyCap(ByVal TabControl As TabControl, Optional ByVal tsControl As System.Windows.Forms.ToolStrip = Nothing, Optional ByVal dgControl As System.Windows.Forms.DataGridView = Nothing)
    End Sub
    Public Sub dataBaseint(ByVal TextBox1 As String, ByVal TextBox2 As String, ByVal TextBox3 As String, ByVal TextBox4 As String, ByVal TextBox5 As String)
    End Sub
    Public Sub dataBaseLoadTruong(ByVal TextBox1 As String, ByVal TextBox2 As String, ByVal TextBox3 As String, ByVal TextBox4 As String, ByVal TextBox5 As String)
    End Sub

    Public Sub HanBangDiem()
    End Sub

    Public Sub BangDiemThi_tonghopdiem()
    End Sub
#End Region

End Module

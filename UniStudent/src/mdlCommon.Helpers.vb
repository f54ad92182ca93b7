Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Data.Odbc

Partial Module mdlCommon
    ''' <summary>
    ''' Pairs a value with the text shown for it. The Add_* methods below fill an ArrayList with
    ''' these and bind it with DisplayMember "GetText" and ValueMember "GetValue", so the binding
    ''' finds the two read-only properties by those names.
    ''' </summary>
    Public Structure cboData
        Private Display_member As Object
        Private Value_member As Object
        ''' <summary>
        ''' The argument order is value first, then text, which is the reverse of the field
        ''' declarations above; the Add_* callers pass the number first.
        ''' </summary>
        Public Sub New(ByVal vValue As Object, ByVal vText As Object)
            Value_member = vValue
            Display_member = vText
        End Sub
        Public ReadOnly Property GetValue() As Object
            Get
                Return Value_member
            End Get
        End Property
        Public ReadOnly Property GetText() As Object
            Get
                Return Display_member
            End Get
        End Property
    End Structure

    Public gTen_truong As String = "" 'Ten truong
    Public gDon_vi_su_dung As String = ""
    ''' <summary>
    ''' Passed unchanged to AddFieldShow by FormatGridView.
    ''' </summary>
    Public gTruong_he_thong As Boolean = True
    Public gNganh_xet_tot_nghiep As Integer = 1

    ''' <summary>
    ''' Set by each screen to its function number. ThietLapHienThiBaoCao, SetQuyenTruyCap and
    ''' SaveLog all key on it, so it must be set before any of them runs.
    ''' </summary>
    Public gFunctionID As Integer = 0
    ''' <summary>
    ''' Replaced by AutoLogin with the first user found. FormatGridView, SetQuyenTruyCap and SaveLog
    ''' read UserID, Quyen and UserName from it.
    ''' </summary>
    Public gobjUser As New GarviLin.Entity.Entity.Users
    Public gID_lop As Int32 = 0
    ''' <summary>
    ''' An alpha of 100 out of 255 makes both background colours partly transparent.
    ''' </summary>
    Public gBgColor1 As Color = Color.FromArgb(100, 0, 102, 204)
    Public gBgColor2 As Color = Color.FromArgb(100, 153, 204, 255)

    ''' <summary>
    ''' Sent as the subsystem id with report-title inserts, field-display requests, user lookup and
    ''' every log entry.
    ''' </summary>
    Public Const gID_ph As Byte = 2 ' ID phan he
    Public Const gTen_ph As String = "UniStudent" 'ten phan he

    Public gNam_hoc As String = ""
    Public gID_he, gID_khoa, gKhoa_hoc, gID_chuyen_nganh, gID_nganh, gHoc_ky As Int32
    ''' <summary>
    ''' gStrSQL, gMsgErr and gFunctionName are written by the SQL overload of FillCombo when it
    ''' fails, in place of showing a message.
    ''' </summary>
    Public gStrSQL As String = ""
    Public gMsgErr As String = ""
    Public gFunctionName As String
    Public gXoaFile As Boolean = True
    ''' <summary>
    ''' A comma list of the 15 field groups 201 to 215. FormatGridView takes a single group through
    ''' CInt, so one entry of this list is passed there, not the whole string.
    ''' </summary>
    Public Const gFieldGroup_List As String = "201,202,203,204,205,206,207,208,209,210,211,212,213,214,215"
    Public clsClient As New GarviLin.Client.EvreNiaClient
    Public gLanguage As String = ""
    ''' <summary>
    ''' Passed to the Users_BLL constructor in AutoLogin.
    ''' </summary>
    Public gLang_tran As Boolean = False

    Public gautologin As String = ""

    ''' <summary>
    ''' Applies stored report labels to one or two drop-down menus for gFunctionID. Rows are split
    ''' by Nhom (1 or 2), and each row's STT is the 1-based position of a menu item. When the table
    ''' has fewer rows than the menu has items, rows are first inserted for the missing positions
    ''' with the items' current text. Then Nhan_moi replaces an item's text when not empty, and Hide
    ''' hides it.
    ''' </summary>
    Public Sub ThietLapHienThiBaoCao(ByVal NhomBaoCao1 As ToolStripDropDownButton, Optional ByVal NhomBaoCao2 As ToolStripDropDownButton = Nothing)
        Try
            Dim ObjTD As New GarviLin.BLL.Business.BaoCaoTieuDe_BLL
            ' Loaded once. Rows inserted further down are not in data2, so they only take part on
            ' a later call.
            Dim data2 As DataTable = ObjTD.Load_BaoCaoThietLap_ChucNang(gFunctionID)

            Dim iSTT As Integer = 0
            Dim i As Integer
            If Not data2 Is Nothing Then
                Dim dv1 As DataView = data2.DefaultView
                ' The same view is reused for group 2 by changing RowFilter further down.
                dv1.RowFilter = "Nhom=1"
                ' Positions already covered are taken to be the first dv1.Count items. For
                ' example, with 5 items and 3 rows, positions 4 and 5 are inserted, each carrying
                ' its item's present text.
                If dv1.Count < NhomBaoCao1.DropDownItems.Count Then
                    'Add Tieu de so luong it hon tren ung dung
                    If dv1.Count = 0 Then
                        iSTT = 0
                    Else
                        iSTT = dv1.Count
                    End If
                    For i = iSTT To NhomBaoCao1.DropDownItems.Count - 1
                        ObjTD.Insert_BaoCaoThietLap(gID_ph, gFunctionID, 1, i + 1, NhomBaoCao1.DropDownItems(i).Text)
                    Next
                End If
                For i = 0 To dv1.Count - 1
                    ' Rows with an empty or non-numeric STT are passed over, not treated as
                    ' errors.
                    If dv1(i)("STT").ToString = "" OrElse Not IsNumeric(dv1(i)("STT").ToString) = True Then Continue For
                    iSTT = CInt(dv1(i)("STT").ToString)
                    ' Only positions 1 to Count are applied; an STT of 0 or past the last item is
                    ' ignored, and iSTT - 1 turns it into the zero-based item index.
                    If iSTT > 0 And iSTT <= NhomBaoCao1.DropDownItems.Count Then
                        If Not dv1(i)("Nhan_moi").ToString = "" Then
                            NhomBaoCao1.DropDownItems(iSTT - 1).Text = dv1(i)("Nhan_moi").ToString
                        End If
                        ' CBool of a DBNull Hide throws. The empty Catch below then ends the whole
                        ' method, leaving the remaining items as they were.
                        If CBool(dv1(i)("Hide")) Then
                            NhomBaoCao1.DropDownItems(iSTT - 1).Visible = False
                        End If
                    End If
                Next
                If Not NhomBaoCao2 Is Nothing Then
                    ' Group 2 is handled only when a second button is passed, by the same
                    ' insert-then-apply steps as group 1.
                    dv1.RowFilter = "Nhom=2"
                    If dv1.Count < NhomBaoCao2.DropDownItems.Count Then
                        'Add Tieu de so luong it hon tren ung dung
                        If dv1.Count = 0 Then
                            iSTT = 0
                        Else
                            iSTT = dv1.Count
                        End If
                        For i = iSTT To NhomBaoCao2.DropDownItems.Count - 1
                            ObjTD.Insert_BaoCaoThietLap(gID_ph, gFunctionID, 2, i + 1, NhomBaoCao2.DropDownItems(i).Text)
                        Next
                    End If
                    For i = 0 To dv1.Count - 1
                        If dv1(i)("STT").ToString = "" OrElse Not IsNumeric(dv1(i)("STT").ToString) = True Then Continue For
                        iSTT = CInt(dv1(i)("STT").ToString)
                        If iSTT > 0 And iSTT <= NhomBaoCao2.DropDownItems.Count Then
                            If Not dv1(i)("Nhan_moi").ToString = "" Then
                                NhomBaoCao2.DropDownItems(iSTT - 1).Text = dv1(i)("Nhan_moi").ToString
                            End If
                            If CBool(dv1(i)("Hide")) Then
                                NhomBaoCao2.DropDownItems(iSTT - 1).Visible = False
                            End If
                        End If
                    Next
                End If
            End If

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' With AutoGenerateColumns off, the grid shows only columns added in code, such as those built
    ''' by FormatGridView; binding a DataSource adds none.
    ''' </summary>
    Public Sub SetUpDataGridView(ByVal myDataGridView As DataGridView)
        With myDataGridView
            .AutoGenerateColumns = False
            .ColumnHeadersDefaultCellStyle.BackColor = Color.PowderBlue
            .RowHeadersDefaultCellStyle.BackColor = Color.PowderBlue
            .ColumnHeadersDefaultCellStyle.ForeColor = Color.Brown
            .ColumnHeadersDefaultCellStyle.Font = New Font("Times New Roman", 10, FontStyle.Regular)
            ' EditOnEnter puts a cell into edit mode as soon as it is entered. This lets the Chon
            ' check boxes toggle with one click.
            .EditMode = DataGridViewEditMode.EditOnEnter
            .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
            .RowHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
            .CellBorderStyle = DataGridViewCellBorderStyle.Single
            .Font = New Font("Times New Roman", 10, FontStyle.Regular)
            .GridColor = Color.SandyBrown
            .SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
            .MultiSelect = False
        End With
    End Sub
    ''' <summary>
    ''' Escapes text for a DataView LIKE pattern: brackets and wildcards go inside brackets and a
    ''' single quote is doubled, so "50%" becomes "50[%]". With KeepWildcards a * or % typed by the
    ''' user stays a wildcard.
    ''' </summary>
    Public Function EscapeLikeValue(ByVal value As String, Optional ByVal KeepWildcards As Boolean = False) As String
        Dim sb As New System.Text.StringBuilder()
        ' value must not be Nothing, because For Each over a null string throws.
        For Each ch As Char In value
            Select Case ch
                Case "["c, "]"c
                    ' A closing bracket is wrapped too: "a]b" becomes "a[]]b", which the filter
                    ' reads as a literal ].
                    sb.Append("[").Append(ch).Append("]")
                Case "*"c, "%"c
                    If KeepWildcards Then sb.Append(ch) Else sb.Append("[").Append(ch).Append("]")
                Case "'"c
                    sb.Append("''")
                Case Else
                    sb.Append(ch)
            End Select
        Next
        Return sb.ToString()
    End Function
    ''' <summary>
    ''' Capitalises the first letter of each word and lowercases the rest: "hELLO wORLD" gives
    ''' "Hello World". Since \b also falls after an apostrophe, "o'neil" gives "O'Neil".
    ''' </summary>
    Public Function FormatWordsWithFirstCapital(ByVal Phrase As String) As String
        ' Matches are taken on the original text before ToLower. Each Remove/Insert swaps one
        ' character for one, so the stored indexes still point at the same letters.
        Dim objCollection As MatchCollection = Regex.Matches(Phrase, "\b\w")
        Phrase = Phrase.ToLower()
        For Each objMatch As Match In objCollection
            Phrase = Phrase.Remove(objMatch.Index, 1).Insert(objMatch.Index, objMatch.Value.ToUpper())
        Next
        Return Phrase
    End Function
    ''' <summary>
    ''' Rebuilds the grid's columns from the field list of one field group for the current user. The
    ''' optional editable Chon check column comes first, followed by read-only columns whose type,
    ''' width and alignment come from each field's settings.
    ''' </summary>
    Public Sub FormatGridView(ByVal clsSearch As GarviLin.BLL.Business.TimKiemNangCao_BLL, ByVal FieldGroup As String, ByVal grdView As DataGridView, Optional ByVal Chon As Boolean = False)
        ' FieldGroup must hold one whole number such as "205"; the loop below reads
        ' clsSearch.FieldShow after this call.
        clsSearch.AddFieldShow(CInt(FieldGroup), gobjUser.UserID, gID_ph, gTruong_he_thong, gobjUser.UserID)
        SetUpDataGridView(grdView)
        ScrollToFirstColumn(grdView)
        ' Mono's grid leaves the current cell of rows it drops when its columns are cleared.
        grdView.CurrentCell = Nothing
        grdView.Columns.Clear()
        ' When Chon is True, a check column bound to a "Chon" data field is added first and left
        ' editable, unlike every column added in the loop.
        If grdView.Columns.Contains("Chon") = True Or Chon = True Then
            Dim colCo As New DataGridViewCheckBoxColumn
            With colCo
                .Name = "Chon"
                .DataPropertyName = "Chon"
                .HeaderText = "Chọn"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Width = 45
                .ReadOnly = False
            End With
            grdView.Columns.Add(colCo)
        End If
        Dim i As Integer
        For i = 0 To clsSearch.FieldShow.Count - 1
            ' Declared As Object so that both column types can share the late-bound property
            ' settings after the If block.
            Dim cols As Object
            ' FieldType 5 gives a check column whose ChonCell shows 1/0 values as ticks, and
            ' FieldType 2 gives a text column formatted as dd/MM/yyyy. Any other type becomes a
            ' plain text column.
            If clsSearch.FieldShow.FieldShow(i).FieldType = 5 Then
                cols = New DataGridViewCheckBoxColumn
                cols.CellTemplate = New ChonCell
            ElseIf clsSearch.FieldShow.FieldShow(i).FieldType = 2 Then
                cols = New DataGridViewTextBoxColumn
                ' NullValue "" makes DBNull cells show as empty text.
                cols.DefaultCellStyle.NullValue = ""
                cols.DefaultCellStyle.Format = "dd/MM/yyyy"
            Else
                cols = New DataGridViewTextBoxColumn
                cols.DefaultCellStyle.NullValue = ""
            End If

            cols.Name = clsSearch.FieldShow.FieldShow(i).FieldID
            cols.DataPropertyName = clsSearch.FieldShow.FieldShow(i).FieldID
            cols.HeaderText = clsSearch.FieldShow.FieldShow(i).FieldName
            ' FieldSize is in units of 40 pixels, so a FieldSize of 3 gives a column 120 pixels
            ' wide.
            cols.Width = clsSearch.FieldShow.FieldShow(i).FieldSize * 40
            ' Align is assigned late-bound, so it must hold a value DataGridViewContentAlignment
            ' accepts.
            cols.DefaultCellStyle.Alignment = clsSearch.FieldShow.FieldShow(i).Align
            cols.ReadOnly = True
            grdView.Columns.Add(cols)
        Next
    End Sub

    ' Mono's grid keeps its sideways scroll through Columns.Clear and paints the first columns added there
    ' (Index was out of range, the program ends): going to the first cell scrolls it back first.
    Public Sub ScrollToFirstColumn(ByVal grd As DataGridView)
        ' Without rows there is no cell to go to, so the grid is left as it is.
        If grd.Rows.Count > 0 Then grd.CurrentCell = grd.Rows(0).Cells(0)
    End Sub

    ' Mono's check-box cell draws, toggles and edits its tick from a Boolean Value only, where .NET's reads 1/0 too:
    ' a tick held as 1/0 (Dang_hoc, 215's Chon) is given as True/False.
    Friend Class ChonCell
        Inherits DataGridViewCheckBoxCell
        ''' <summary>
        ''' An Integer 1 is returned as True and any other Integer as False, so 0 and 2 both give an
        ''' unticked box. Values of other types, including Boolean, DBNull, Short and Long, pass
        ''' through unchanged.
        ''' </summary>
        Protected Overrides Function GetValue(ByVal rowIndex As Integer) As Object
            Dim v As Object = MyBase.GetValue(rowIndex)
            Return If(TypeOf v Is Integer, v.Equals(1), v)
        End Function
    End Class
    Public Sub SetErrPro(ByVal Obj As Object, ByVal ErrPro As ErrorProvider, Optional ByVal strMessage As String = "", Optional ByVal Align As ErrorIconAlignment = ErrorIconAlignment.MiddleLeft)
        ' The message defaults to "", and an empty message passed to ErrorProvider.SetError
        ' removes the icon. Calling with only the control and provider therefore clears the error.
        ErrPro.SetIconAlignment(Obj, Align)
        ErrPro.BlinkStyle = ErrorBlinkStyle.NeverBlink
        ErrPro.SetError(Obj, strMessage)
    End Sub
    ''' <summary>
    ''' Binds a table to a combo. The first column is the value and the second the display text; a
    ''' table with one column uses it for both. The combo is left with nothing selected.
    ''' </summary>
    Public Sub FillCombo(ByVal ComboboxName As ComboBox, ByVal dt As DataTable)
        Try
            ' The source is cleared first because Items cannot be changed while the combo is
            ' bound.
            ComboboxName.DataSource = Nothing
            ComboboxName.Items.Clear()
            If dt.Columns.Count > 1 Then
                ' The members are set before DataSource so that the binding uses them when the
                ' list is filled.
                ComboboxName.ValueMember = dt.Columns(0).ColumnName.ToString()
                ComboboxName.DisplayMember = dt.Columns(1).ColumnName.ToString()
            Else
                ComboboxName.ValueMember = dt.Columns(0).ColumnName.ToString()
                ComboboxName.DisplayMember = dt.Columns(0).ColumnName.ToString()
            End If
            ComboboxName.DataSource = dt
            ComboboxName.SelectedIndex = -1
        Catch ex As Exception
            ' Any error, including a dt of Nothing, is shown in a message box and leaves the combo
            ' unbound.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Runs strSQL through DanhMuc_BLL.LoadDanhMuc and binds the result like the DataTable
    ''' overload. An empty strSQL returns before the combo is touched.
    ''' </summary>
    Public Sub FillCombo(ByVal ComboboxName As ComboBox, ByVal strSQL As String)
        Try
            If strSQL = "" Then Return
            Dim clsData As New GarviLin.BLL.Business.DanhMuc_BLL
            Dim dt As DataTable = clsData.LoadDanhMuc(strSQL)
            ComboboxName.DataSource = Nothing
            ComboboxName.Items.Clear()
            ' If the query gives no table, the combo is left empty and unbound.
            If dt Is Nothing Then Return
            If dt.Columns.Count > 1 Then
                ComboboxName.ValueMember = dt.Columns(0).ColumnName.ToString()
                ComboboxName.DisplayMember = dt.Columns(1).ColumnName.ToString()
            Else
                ComboboxName.ValueMember = dt.Columns(0).ColumnName.ToString()
                ComboboxName.DisplayMember = dt.Columns(0).ColumnName.ToString()
            End If
            ComboboxName.DataSource = dt
            ComboboxName.SelectedIndex = -1
        Catch ex As Exception
            ' Errors are kept in the shared globals instead of being shown. gStrSQL is set to ""
            ' here, not to the failing query.
            gStrSQL = ""
            gMsgErr = ex.Message
            gFunctionName = "FillCombo"
        End Try
    End Sub
    ''' <summary>
    ''' Binds the view itself, so the view's RowFilter and Sort decide which rows show and in what
    ''' order. Errors are rethrown to the caller.
    ''' </summary>
    Public Sub FillCombo(ByVal ComboboxName As ComboBox, ByVal dv As DataView)
        Try
            ComboboxName.DataSource = Nothing
            ComboboxName.Items.Clear()
            If dv.Table.Columns.Count > 1 Then
                ComboboxName.ValueMember = dv.Table.Columns(0).ColumnName.ToString()
                ComboboxName.DisplayMember = dv.Table.Columns(1).ColumnName.ToString()
            Else
                ComboboxName.ValueMember = dv.Table.Columns(0).ColumnName.ToString()
                ComboboxName.DisplayMember = dv.Table.Columns(0).ColumnName.ToString()
            End If
            ComboboxName.DataSource = dv
            ComboboxName.SelectedIndex = -1
        Catch ex As Exception
            Throw (ex)
        End Try
    End Sub
    ''' <summary>
    ''' Binds by column names. When the table has only one column, DisplayName is not used and
    ''' ValueName serves as both members.
    ''' </summary>
    Public Sub FillCombo(ByVal ComboboxName As ComboBox, ByVal dv As DataView, ByVal ValueName As String, ByVal DisplayName As String)
        Try
            ComboboxName.DataSource = Nothing
            ComboboxName.Items.Clear()
            If dv.Table.Columns.Count > 1 Then
                ' A name that is not in the table makes Columns(name) return Nothing. The
                ' .ColumnName access then throws, and the error is rethrown.
                ComboboxName.ValueMember = dv.Table.Columns(ValueName).ColumnName.ToString()
                ComboboxName.DisplayMember = dv.Table.Columns(DisplayName).ColumnName.ToString()
            Else
                ComboboxName.ValueMember = dv.Table.Columns(ValueName).ColumnName.ToString()
                ComboboxName.DisplayMember = dv.Table.Columns(ValueName).ColumnName.ToString()
            End If
            ComboboxName.DataSource = dv
            ComboboxName.SelectedIndex = -1
        Catch ex As Exception
            Throw (ex)
        End Try
    End Sub
    ''' <summary>
    ''' The member names are used as given, with no check against dt's columns.
    ''' </summary>
    Public Sub FillCombo(ByVal ComboboxName As ComboBox, ByVal dt As DataTable, ByVal ValueMemberField As String, ByVal DisplayMemberField As String)
        Try
            ComboboxName.DataSource = Nothing
            ComboboxName.Items.Clear()
            ComboboxName.ValueMember = ValueMemberField
            ComboboxName.DisplayMember = DisplayMemberField
            ComboboxName.DataSource = dt
            ComboboxName.SelectedIndex = -1
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Searches Obj's controls, and recursively those of panels, group boxes and the selected page
    ''' of a tab control, for the focused input. For a focused single-line text box, combo box,
    ''' check box, radio button or date picker, it sends a TAB keystroke to move focus on. Obj is
    ''' late-bound and must have a Controls collection.
    ''' </summary>
    Public Sub HandleNextTAB(ByVal Obj As Object)
        Try
            Dim ctrl As Object
            For Each ctrl In Obj.Controls
                If TypeOf (ctrl) Is TextBox And ctrl.Focused Then
                    ' Multi-line text boxes get no TAB, so Enter can still start a new line in
                    ' them.
                    If Not ctrl.Multiline Then SendKeys.Send("{TAB}")
                ElseIf TypeOf (ctrl) Is ComboBox And ctrl.Focused Then
                    SendKeys.Send("{TAB}")
                ElseIf TypeOf (ctrl) Is CheckBox And ctrl.Focused Then
                    SendKeys.Send("{TAB}")
                ElseIf TypeOf (ctrl) Is RadioButton And ctrl.Focused Then
                    SendKeys.Send("{TAB}")
                ElseIf TypeOf (ctrl) Is DateTimePicker And ctrl.Focused Then
                    SendKeys.Send("{TAB}")
                ElseIf TypeOf (ctrl) Is Panel Then
                    HandleNextTAB(ctrl)
                ElseIf TypeOf (ctrl) Is TabControl Then
                    ' Only the visible tab page is searched. A tab control with no pages has
                    ' SelectedIndex -1; TabPages(-1) then throws, and the Catch shows the message.
                    HandleNextTAB(ctrl.TabPages(ctrl.SelectedIndex))
                ElseIf TypeOf (ctrl) Is GroupBox Then
                    HandleNextTAB(ctrl)
                End If
            Next
        Catch ex As Exception
            'Ghi nhận và hiển thị lỗi phát sinh
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Searches the same containers as HandleNextTAB, and HeKhoaKhoaLop controls as well. A focused
    ''' combo in DropDownList style has its selection cleared.
    ''' </summary>
    Public Sub HandleCombo_Delkey(ByVal Obj As Object)
        Try
            Dim ctrl As Object
            For Each ctrl In Obj.Controls
                If TypeOf (ctrl) Is ComboBox And ctrl.Focused Then
                    ' Only DropDownList combos are cleared; a combo whose text can be edited keeps
                    ' its text for the key to act on.
                    If ctrl.DropDownStyle = ComboBoxStyle.DropDownList Then
                        ctrl.SelectedIndex = -1
                        ctrl.SelectedIndex = -1
                    End If
                ElseIf TypeOf (ctrl) Is Panel Then
                    HandleCombo_Delkey(ctrl)
                ElseIf TypeOf (ctrl) Is TabControl Then
                    HandleCombo_Delkey(ctrl.TabPages(ctrl.SelectedIndex))
                ElseIf TypeOf (ctrl) Is GroupBox Then
                    HandleCombo_Delkey(ctrl)
                ElseIf TypeOf (ctrl) Is HeKhoaKhoaLop Then
                    HandleCombo_Delkey(ctrl)
                End If
            Next
        Catch ex As Exception
            'Ghi nhận và hiển thị lỗi phát sinh
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when the key is not allowed: anything other than a digit, backspace (code 8) or
    ''' a character listed in Str. For example, with Str ".", '.' and '5' give False and 'a' gives
    ''' True.
    ''' </summary>
    Public Function HandleNumberKey(ByVal eKeyChar As Char, Optional ByVal Str As String = "") As Boolean
        Try
            HandleNumberKey = False
            If Asc(eKeyChar) = 8 Then
                HandleNumberKey = False
                Exit Function
            End If
            If Str = "" Then
                If Asc(eKeyChar) < Asc("0") Or Asc(eKeyChar) > Asc("9") Then
                    HandleNumberKey = True
                End If
            Else
                ' Listed characters are allowed before the digit test, so Str can admit a
                ' separator or sign.
                If InStr(Str, eKeyChar) > 0 Then HandleNumberKey = False : Exit Function
                If Asc(eKeyChar) < Asc("0") Or Asc(eKeyChar) > Asc("9") Then
                    HandleNumberKey = True
                End If
            End If
        Catch ex As Exception
            'Ghi nhận và hiển thị lỗi phát sinh
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Function
    ''' <summary>
    ''' Turns a date, a "month/year" or a bare year into a dd/MM/yyyy string, or DBNull if it
    ''' cannot. A bare year "2020" becomes "01/01/2020", and "03/2020" becomes "01/03/2020" before
    ''' parsing.
    ''' </summary>
    Public Function ConvertDate(ByVal sDate) As Object
        Try
            Dim arrDate() As String = Split(sDate.ToString, "/")
            If arrDate.Length = 1 Then
                sDate = "01/01/" & sDate.ToString
            Else
                If arrDate.Length = 2 Then sDate = "01/" & sDate.ToString
            End If
            ' CDate parses by the current culture, so the culture decides which part is read as
            ' the day. FormatNumber with 0 decimals just gives the plain number, since a day or
            ' month never reaches 1000.
            Dim smonth As String = FormatNumber(Month(CDate(sDate)), 0, TriState.True, TriState.UseDefault, TriState.UseDefault)
            Dim sday As String = FormatNumber(DateAndTime.Day(CDate(sDate)), 0, TriState.True, TriState.UseDefault, TriState.UseDefault)
            Dim syear As String = Year(CDate(sDate))
            'Convert To dd/MM/yyyy
            Dim ComDate As Object = Right("0" & sday, 2) & "/" & Right("0" & smonth, 2) & "/" & syear
            ' IsDate also reads by the current culture. Under a month-first culture, a result such
            ' as "25/12/2021" is not a date and DBNull is returned.
            If IsDate(ComDate) Then
                Return ComDate
            Else
                Return System.DBNull.Value
            End If
        Catch ex As Exception
            Return System.DBNull.Value
        End Try
    End Function
    ''' <summary>
    ''' Pads and parses the same way as ConvertDate but builds MM/dd/yyyy. It skips the IsDate
    ''' check, so any string CDate accepted is returned.
    ''' </summary>
    Public Function FomartDate(ByVal sDate) As Object
        Try
            Dim arrDate() As String = Split(sDate.ToString, "/")
            If arrDate.Length = 1 Then
                sDate = "01/01/" & sDate.ToString
            Else
                If arrDate.Length = 2 Then sDate = "01/" & sDate.ToString
            End If
            Dim smonth As String = FormatNumber(Month(CDate(sDate)), 0, TriState.True, TriState.UseDefault, TriState.UseDefault)
            Dim sday As String = FormatNumber(DateAndTime.Day(CDate(sDate)), 0, TriState.True, TriState.UseDefault, TriState.UseDefault)
            Dim syear As String = Year(CDate(sDate))
            'Convert To MM/dd/yyyy
            Dim ComDate As Object = Right("0" & smonth, 2) & "/" & Right("0" & sday, 2) & "/" & syear
            Return ComDate
        Catch ex As Exception
            Return System.DBNull.Value
        End Try
    End Function

    ''' <summary>
    ''' Fills three entries with values 1 to 3 and texts "01" to "03". September through January
    ''' preselects 1 and the other months preselect 2; for example, March gives 2.
    ''' </summary>
    Public Sub Add_Hocky(ByVal ComboBoxName As ComboBox)
        ''**************************************************************
        '' Mục đích : Load học kỳ
        ''**************************************************************
        Dim arrData As New ArrayList
        Try
            ComboBoxName.DataSource = Nothing
            ComboBoxName.Items.Clear()
            Dim i As Integer
            For i = 1 To 3
                arrData.Add(New cboData(i, "0" & i))
            Next
            With ComboBoxName
                .DataSource = arrData
                .DisplayMember = "GetText"
                .ValueMember = "GetValue"
                If Date.Today.Month >= 9 Or Date.Today.Month <= 1 Then
                    .SelectedValue = 1
                Else
                    .SelectedValue = 2
                End If
            End With
        Catch ex As Exception
            Throw (ex)
        End Try
    End Sub

    ''' <summary>
    ''' Twelve entries with Byte values 1 to 12 and the same numbers as text. The SelectedValue of 0
    ''' matches none of the values.
    ''' </summary>
    Public Sub Add_Hocky10(ByVal ComboBoxName As ComboBox)
        ''**************************************************************
        '' Mục đích : Load học kỳ
        ''**************************************************************
        Dim arrData As New ArrayList
        Try
            ComboBoxName.DataSource = Nothing
            ComboBoxName.Items.Clear()
            Dim i As Byte
            For i = 1 To 12
                arrData.Add(New cboData(i, i))
            Next
            With ComboBoxName
                .DataSource = arrData
                .DisplayMember = "GetText"
                .ValueMember = "GetValue"
                .SelectedValue = 0
            End With
        Catch ex As Exception
            Throw (ex)
        End Try
    End Sub

    ''' <summary>
    ''' Months 1 to 12 as Byte values. SelectedIndex 0 selects month 1.
    ''' </summary>
    Public Sub Add_Thang(ByVal ComboBoxName As ComboBox)

        ''**************************************************************
        '' Mục đích : Load tháng
        ''**************************************************************
        Dim arrData As New ArrayList
        Try

            ComboBoxName.DataSource = Nothing
            ComboBoxName.Items.Clear()
            Dim i As Byte
            For i = 1 To 12
                arrData.Add(New cboData(i, i))
            Next
            With ComboBoxName
                .DataSource = arrData
                .DisplayMember = "GetText"
                .ValueMember = "GetValue"
                .SelectedIndex = 0
            End With
        Catch ex As Exception
            Throw (ex)
        End Try
    End Sub

    ''' <summary>
    ''' Eleven entries, from five years back to five ahead. Each value is the starting year, and the
    ''' text is that year joined to the next.
    ''' </summary>
    Public Sub Add_Namhoc(ByVal ComboBoxName As ComboBox)
        ''**************************************************************
        '' Mục đích : Load năm học - 5 năm về trước và 5 năm sau
        ''**************************************************************
        Dim nCurYear As Int32
        nCurYear = Today.Year
        Dim arrData As New ArrayList
        Try
            If Not ComboBoxName.DataSource Is Nothing Then ComboBoxName.DataSource = Nothing
            Dim i As Integer
            For i = nCurYear - 5 To nCurYear + 5
                ' + binds tighter than &, so i + 1 is added first: for i = 2019 the text is
                ' "2019-2020".
                arrData.Add(New cboData(i, CStr(i) & "-" & i + 1))
            Next
            With ComboBoxName
                .DataSource = arrData
                .DisplayMember = "GetText"
                .ValueMember = "GetValue"
                ' From September the year that has begun is selected, before that the previous
                ' one: in March 2024 the value 2023 ("2023-2024") is selected.
                If Date.Today.Month >= 9 Then
                    .SelectedValue = nCurYear
                Else
                    .SelectedValue = nCurYear - 1
                End If

            End With
        Catch ex As Exception
            Throw (ex)
        End Try
    End Sub

    ''' <summary>
    ''' Four entries, from last year to two years ahead, using the same text form and September rule
    ''' as Add_Namhoc.
    ''' </summary>
    Public Sub Add_Namhoc_ByKhoa(ByVal ComboBoxName As ComboBox)
        ''**************************************************************
        '' Mục đích : Load năm học
        ''**************************************************************
        Dim nCurYear As Int32
        nCurYear = Today.Year
        Dim arrData As New ArrayList
        Try
            If Not ComboBoxName.DataSource Is Nothing Then
                ComboBoxName.DataSource = Nothing
            End If
            Dim i As Integer
            For i = nCurYear - 1 To nCurYear + 2
                arrData.Add(New cboData(i, CStr(i) & "-" & i + 1))
            Next
            With ComboBoxName
                .DataSource = arrData
                .DisplayMember = "GetText"
                .ValueMember = "GetValue"
                If Date.Today.Month >= 9 Then
                    .SelectedValue = nCurYear
                Else
                    .SelectedValue = nCurYear - 1
                End If
            End With
        Catch ex As Exception
            Throw (ex)
        End Try
    End Sub

    ''' <summary>
    ''' Sixteen plain years, from ten back to five ahead, with the current year selected.
    ''' </summary>
    Public Sub Add_Nam(ByVal ComboBoxName As ComboBox)
        ''**************************************************************
        '' Mục đích : Load năm học
        ''**************************************************************
        Dim nCurYear As Int32
        nCurYear = Today.Year
        Dim arrData As New ArrayList
        Try

            ComboBoxName.DataSource = Nothing
            ComboBoxName.Items.Clear()
            Dim i As Integer
            For i = nCurYear - 10 To nCurYear + 5
                arrData.Add(New cboData(i, i.ToString))
            Next
            With ComboBoxName
                .DataSource = arrData
                .DisplayMember = "GetText"
                .ValueMember = "GetValue"
                .SelectedValue = nCurYear
            End With
        Catch ex As Exception
            Throw (ex)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the same list and selection as Add_Nam.
    ''' </summary>
    Public Sub Add_Nam_HienTai(ByVal ComboBoxName As ComboBox)
        ''**************************************************************
        '' Mục đích : Load năm
        ''**************************************************************
        Dim nCurYear As Int32
        nCurYear = Today.Year
        Dim arrData As New ArrayList
        Try

            ComboBoxName.DataSource = Nothing
            ComboBoxName.Items.Clear()
            Dim i As Integer
            For i = nCurYear - 10 To nCurYear + 5
                arrData.Add(New cboData(i, i.ToString))
            Next
            With ComboBoxName
                .DataSource = arrData
                .DisplayMember = "GetText"
                .ValueMember = "GetValue"
                .SelectedValue = nCurYear
            End With
        Catch ex As Exception
            Throw (ex)
        End Try
    End Sub
    ''' <summary>
    ''' Twenty-one plain years, ten either side of today. The previous year is selected until
    ''' September and the current year from then on.
    ''' </summary>
    Public Sub Add_Nam_NienKhoa(ByVal ComboBoxName As ComboBox)
        ''**************************************************************
        '' Mục đích : Load năm niên khóa
        ''**************************************************************
        Dim nCurYear As Int32
        nCurYear = Today.Year
        Dim arrData As New ArrayList
        Try

            ComboBoxName.DataSource = Nothing
            ComboBoxName.Items.Clear()
            Dim i As Integer
            For i = nCurYear - 10 To nCurYear + 10
                arrData.Add(New cboData(i, i.ToString))
            Next
            With ComboBoxName
                .DataSource = arrData
                .DisplayMember = "GetText"
                .ValueMember = "GetValue"
                If Date.Today.Month >= 9 Then
                    .SelectedValue = nCurYear
                Else
                    .SelectedValue = nCurYear - 1
                End If
            End With
        Catch ex As Exception
            Throw (ex)
        End Try
    End Sub
    ''' <summary>
    ''' Lists the classes not yet marked Ra_truong, filtered by the arguments that are above zero.
    ''' Zero or negative arguments add no condition. For example, ID_he = 2 and Khoa_hoc = 2020 give
    ''' "ID_he=2 AND Khoa_hoc=2020", and no filter at all gives "1=1".
    ''' </summary>
    Public Sub Add_lop(ByVal ComboBoxName As ComboBox, Optional ByVal ID_he As Long = 0, Optional ByVal ID_khoa As Long = 0, Optional ByVal Khoa_hoc As Long = 0, Optional ByVal ID_cn As Long = 0)
        Dim StrWhere As String = ""
        If ID_he > 0 Then StrWhere = "ID_he=" & ID_he
        If ID_khoa > 0 Then StrWhere = IIf(StrWhere <> "", StrWhere & " AND ID_khoa=" & ID_khoa, "ID_khoa=" & ID_khoa)
        If Khoa_hoc > 0 Then StrWhere = IIf(StrWhere <> "", StrWhere & " AND Khoa_hoc=" & Khoa_hoc, "Khoa_hoc=" & Khoa_hoc)
        If ID_cn > 0 Then StrWhere = IIf(StrWhere <> "", StrWhere & " AND ID_cn=" & ID_cn, "ID_cn=" & ID_cn)
        If StrWhere = "" Then StrWhere = "1=1"
        Dim strSQl As String
        ' The ids are Long, so they are written into the SQL as plain digits with no quoting.
        strSQl = "SELECT ID_lop, Ten_lop FROM svLop WHERE 1=1 And " & StrWhere & " AND Ra_truong = 0  ORDER BY ID_he,Khoa_hoc,ID_khoa,Ten_lop"

        ' Sorting is turned off before binding, because a combo with a DataSource cannot be
        ' sorted. The list order then comes from the query's ORDER BY.
        ComboBoxName.Sorted = False
        FillCombo(ComboBoxName, strSQl)

    End Sub

    ''' <summary>
    ''' Copies path_old to path_new through a 1 MB buffer, leaving the old file in place. Returns 0
    ''' when either file cannot be opened and 1 after the copy. FileMode.Create replaces any
    ''' existing target, and errors during reading or writing are not caught here.
    ''' </summary>
    Public Function Rename_file(ByVal path_old As String, ByVal path_new As String) As Integer
        Dim Readin As Byte()
        Dim BufSize As Integer = 1024 * 1024
        ' ReDim gives BufSize + 1 bytes because its bound is an upper index; each Read asks for
        ' BufSize bytes at most.
        ReDim Readin(BufSize)
        Dim Reading As Object = New Object
        Try
            Reading = New FileStream(path_old, FileMode.Open)
        Catch ex As Exception
            Return 0
        End Try
        Dim Writing As Object = New Object
        Try
            Writing = New FileStream(path_new, FileMode.Create)
        Catch ex As Exception
            Return 0
        End Try
        Dim BytesRead As Integer = 0
        BytesRead = Reading.Read(Readin, 0, BufSize)
        ' Read returns 0 only at end of file, and each pass writes exactly the bytes just read, so
        ' the last short block is copied whole.
        While BytesRead <> 0
            Writing.Write(Readin, 0, BytesRead)
            BytesRead = Reading.Read(Readin, 0, BufSize)
        End While
        Reading.Close()
        Writing.Close()
        Return 1
    End Function
    ''' <summary>
    ''' Runs strSQL over the given ODBC connection into a new DataSet. On any error it shows the
    ''' message with the SQL as the box title and returns Nothing, which callers must check.
    ''' </summary>
    Public Function LoadODBCData(ByVal strSQL As String, ByVal Cnn As Odbc.OdbcConnection) As DataSet
        'Noi dung : Lay du lieu Bang SQL Server bang odbc
        Try
            Dim da As Odbc.OdbcDataAdapter = New Odbc.OdbcDataAdapter(strSQL, Cnn)
            Dim ds As DataSet = New DataSet
            ' Fill opens the connection if it is closed and closes it again afterwards, so Cnn may
            ' be passed closed.
            da.Fill(ds)
            Return ds
        Catch ex As Exception
            MsgBox(ex.Message, , strSQL)
            Return Nothing
        End Try
    End Function
    ''*************************************************************
    '' Mục đích : kiểm tra lỗi chuỗi rỗng hay ko ?
    ''*************************************************************
    Public Function IsEmptyStr(ByVal Str As String) As Boolean
        ' Text made only of spaces counts as empty. Str must not be Nothing, because Trim is
        ' called on it.
        If IsDBNull(Str) = True Then
            Return True
        Else
            If Str.Trim = "" Then
                Return True
            Else
                Return False
            End If
        End If
    End Function
    ''*************************************************************
    '' Mục đích : Tu dong login theo cong file
    ''*************************************************************
    Public Function AutoLogin(ByVal UserName As String) As Boolean
        ' Returns True only when Connect_data connects and Users_BLL finds at least one user for
        ' UserName; the first user found becomes gobjUser. On False, gobjUser is left unchanged.
        Dim frm As New Connect_data
        If frm.ConnectDatabase Then
            Dim bResult As Boolean = False
            Dim Objuser As New GarviLin.BLL.Business.Users_BLL
            Objuser = New GarviLin.BLL.Business.Users_BLL(gID_ph, UserName, gLang_tran)
            If Objuser.Count > 0 Then
                gobjUser = Objuser.Users(0)
                Return True
            End If
        End If

        Return False
    End Function
    'Ngay 05.04.2012
    ''*************************************************************
    '' Mục đích : ham set quyen truy cap cua user
    ''*************************************************************
    Public Sub SetQuyenTruyCap(Optional ByVal cmdSave = Nothing, Optional ByVal cmdAdd = Nothing, Optional ByVal cmdEdit = Nothing, Optional ByVal cmdDelete = Nothing, Optional ByVal cmdPrint = Nothing)
        Dim vitri As Integer

        vitri = gobjUser.Quyen.Tim_idx(gFunctionID)
        ' A function with no rights entry returns here, and every button keeps its state. The
        ' method only ever sets Enabled to False.
        If vitri < 0 Then
            Exit Sub
        Else
            If gobjUser.Quyen.Quyen(vitri).Them = 0 Then
                If Not cmdAdd Is Nothing Then
                    cmdAdd.Enabled = False
                End If
                If Not cmdSave Is Nothing Then
                    cmdSave.Enabled = False
                End If
            End If
            If gobjUser.Quyen.Quyen(vitri).Sua = 0 Then
                If Not cmdEdit Is Nothing Then
                    cmdEdit.Enabled = False
                End If
                If Not cmdSave Is Nothing Then
                    cmdSave.Enabled = False
                End If
            End If
            If gobjUser.Quyen.Quyen(vitri).Xoa = 0 Then
                If Not cmdDelete Is Nothing Then
                    cmdDelete.Enabled = False
                End If
            End If

        End If

    End Sub
    ''' <summary>
    ''' Writes one user-event record through SuKienNguoiDung_BLL. The record holds the event kind as
    ''' a number, the user name, the current time, the machine's first host address, the text and
    ''' gFunctionID as a string.
    ''' </summary>
    Public Sub SaveLog(ByVal Su_kien As mdlEnumNConst.LoaiSuKien, ByVal Noi_dung As String)
        Dim objLog As New GarviLin.Entity.Entity.SuKienNguoiDung
        Dim clsLog As New GarviLin.BLL.Business.SuKienNguoiDung_BLL
        Dim Info As System.Net.IPHostEntry = System.Net.Dns.GetHostByName(System.Net.Dns.GetHostName)
        ' Only the first address the host name resolves to is recorded.
        Dim IP As String = Info.AddressList.GetValue(0).ToString()
        With objLog
            .ID_phan_he = gID_ph
            .Su_kien = CInt(Su_kien)
            .UserName = gobjUser.UserName
            .Thoi_diem = Now
            .May_tram = IP
            .Noi_dung = Noi_dung
            .Chuc_nang = CStr(gFunctionID)
        End With
        clsLog.Insert_SuKienNguoiDung(objLog)
    End Sub
    ''' <summary>
    ''' Maps one digit, "0" to "9", to its word with a trailing space. Other text fails in CInt or
    ''' indexes outside the filled slots.
    ''' </summary>
    Public Function MC(ByVal Tien As String) As String
        Dim Cso(10) As String
        Cso(0) = "không "
        Cso(1) = "một "
        Cso(2) = "hai "
        Cso(3) = "ba "
        Cso(4) = "bốn "
        Cso(5) = "năm "
        Cso(6) = "sáu "
        Cso(7) = "bảy "
        Cso(8) = "tám "
        Cso(9) = "chín "
        MC = Cso(CInt(Tien))
    End Function
    ''' <summary>
    ''' Same as MC except for the words given to 1 and 5. The number speller uses it for a units
    ''' digit that follows a tens word.
    ''' </summary>
    Public Function MC2(ByVal Tien As String) As String
        Dim Cso(10) As String
        Cso(0) = "không "
        Cso(1) = "mốt "
        Cso(2) = "hai "
        Cso(3) = "ba "
        Cso(4) = "bốn "
        Cso(5) = "lăm "
        Cso(6) = "sáu "
        Cso(7) = "bảy "
        Cso(8) = "tám "
        Cso(9) = "chín "
        MC2 = Cso(CInt(Tien))
    End Function
    ''' <summary>
    ''' Counts the 3-digit groups: "1234567" has length 7, so it gives 7 \ 3 + 1 = 3.
    ''' </summary>
    Public Function SoNhom(ByVal Tien As String) As Byte
        Dim a As Byte
        a = Len(Tien.ToString) Mod 3
        If a = 0 Then
            a = 0
        Else
            a = 1
        End If
        SoNhom = Len(Tien.ToString) \ 3 + a
    End Function
    ''' <summary>
    ''' Returns group i counted from the right, where group 1 is the last three digits and the top
    ''' group may be shorter. For "1234567", group 3 is "1", group 2 is Mid(s, 2, 3) = "234", and
    ''' group 1 is Mid(s, 5, 3) = "567".
    ''' </summary>
    Public Function TachNhom(ByVal Tien As String, ByVal i As Byte) As String
        If (SoNhom(Tien) = i) Then
            If Len(Tien.ToString) Mod 3 = 0 Then
                TachNhom = Left(Tien.ToString, 3)
            Else
                TachNhom = Left(Tien.ToString, Len(Tien.ToString) Mod 3)
            End If
        Else
            TachNhom = Mid(Tien.ToString, Len(Tien.ToString) - (i * 3 - 1), 3)
        End If
    End Function
    ''' <summary>
    ''' Sorts a 3-digit group by its hundreds (T), tens (C) and units (D) digits into cases 0 to 11,
    ''' which BaChuHai spells. For example, "015" has T = 0, C = 1 and D = 5, which gives case 2.
    ''' "000" is covered only by the Tien = 0 test, giving 0, and every other digit pattern meets
    ''' exactly one test.
    ''' </summary>
    Public Function XetSo(ByVal Tien As String) As Byte
        Dim T, C, D As Byte
        T = CType(Left(Tien.ToString, 1), Byte)
        C = CType(Mid(Tien.ToString, 2, 1), Byte)
        D = CType(Right(Tien.ToString, 1), Byte)
        If Tien = 0 Then XetSo = 0
        If T = 0 And C = 0 And D > 0 Then XetSo = 1
        If T = 0 And C = 1 And D > 0 Then XetSo = 2
        If T = 0 And C = 1 And D = 0 Then XetSo = 3
        If T > 0 And C = 1 And D = 0 Then XetSo = 4
        If T > 0 And C = 1 And D > 0 Then XetSo = 5
        If T > 0 And C > 1 And D = 0 Then XetSo = 6
        If T > 0 And C > 1 And D > 0 Then XetSo = 7
        If T > 0 And C = 0 And D = 0 Then XetSo = 8
        If T > 0 And C = 0 And D > 0 Then XetSo = 9
        If T = 0 And C > 1 And D = 0 Then XetSo = 10
        If T = 0 And C > 1 And D > 0 Then XetSo = 11
    End Function
    ''' <summary>
    ''' Covers only groups with a non-zero hundreds digit (cases 4 to 9); other groups return 0.
    ''' BaChuMot calls it with the leading group, which has no leading zero.
    ''' </summary>
    Public Function XetSoMot(ByVal Tien As String) As Byte
        Dim T, C, D As Byte
        T = CType(Left(Tien.ToString, 1), Byte)
        C = CType(Mid(Tien.ToString, 2, 1), Byte)
        D = CType(Right(Tien.ToString, 1), Byte)
        If T > 0 And C = 1 And D = 0 Then XetSoMot = 4
        If T > 0 And C = 1 And D > 0 Then XetSoMot = 5
        If T > 0 And C > 1 And D = 0 Then XetSoMot = 6
        If T > 0 And C > 1 And D > 0 Then XetSoMot = 7
        If T > 0 And C = 0 And D = 0 Then XetSoMot = 8
        If T > 0 And C = 0 And D > 0 Then XetSoMot = 9
    End Function
    ''' <summary>
    ''' Spells the leading group, of 1 to 3 digits with no leading zero. One digit uses MC, two
    ''' digits use the "mười"/"mươi" forms, and three digits go by XetSoMot. For example, "75" gives
    ''' "bảy mươi lăm ", "305" gives "ba trăm linh năm " and "215" gives "hai trăm mười lăm ".
    ''' </summary>
    Public Function BaChuMot(ByVal Tien As String) As String
        Dim Cso2 As Byte
        BaChuMot = ""
        Dim nLen As Byte
        nLen = Len(Tien.ToString)
        ' For "0" the nLen = 1 branch then replaces this text with MC("0"), "không ".
        If Tien = 0 Then BaChuMot = "Không"
        If nLen = 1 Then
            BaChuMot = MC(Tien)
        ElseIf nLen = 2 Then
            If CDbl(Left(Tien.ToString, 1)) = 1 Then
                If CDbl(Right(Tien.ToString, 1)) = 0 Then
                    BaChuMot = "mười "
                Else
                    If CDbl(Right(Tien.ToString, 1)) = 1 Then
                        BaChuMot = "mười " & MC(Right(Tien.ToString, 1))
                    Else
                        BaChuMot = "mười " & MC2(Right(Tien.ToString, 1))
                    End If
                End If
            Else
                If CDbl(Right(Tien.ToString, 1)) = 0 Then
                    BaChuMot = MC(Left(Tien.ToString, 1)) & "mươi "
                Else
                    BaChuMot = MC(Left(Tien.ToString, 1)) & "mươi " & MC2(Right(Tien.ToString, 1))
                End If
            End If
            If CDbl(Left(Tien.ToString, 1)) > 1 And CDbl(Right(Tien.ToString, 1)) > 0 Then BaChuMot = MC(Left(Tien.ToString, 1)) & "mươi " & MC2(Right(Tien.ToString, 1))
        Else
            Cso2 = XetSoMot(Tien)
            If Cso2 = 4 Then BaChuMot = MC(Left(Tien.ToString, 1)) & "trăm mười "
            If Cso2 = 5 And CDbl(Right(Tien.ToString, 1)) = 5 Then
                BaChuMot = MC(Left(Tien.ToString, 1)) & "trăm mười " & MC2(Right(Tien.ToString, 1))
            Else
                If Not Cso2 = 4 Then BaChuMot = MC(Left(Tien.ToString, 1)) & "trăm mười " & MC(Right(Tien.ToString, 1))
            End If
            If Cso2 = 6 Then BaChuMot = MC(Left(Tien.ToString, 1)) & "trăm " & MC(Mid(Tien.ToString, 2, 1)) & "mươi "
            If Cso2 = 7 Then BaChuMot = MC(Left(Tien.ToString, 1)) & "trăm " & MC(Mid(Tien.ToString, 2, 1)) & "mươi " & MC2(Right(Tien.ToString, 1))
            If Cso2 = 8 Then BaChuMot = MC(Left(Tien.ToString, 1)) & "trăm "
            If Cso2 = 9 Then BaChuMot = MC(Left(Tien.ToString, 1)) & "trăm linh " & MC(Right(Tien.ToString, 1))
        End If
    End Function
    ''' <summary>
    ''' Spells a full 3-digit lower group, stating a zero hundreds as "không trăm". For example,
    ''' "005" gives "không trăm linh năm " and "015" gives "không trăm mười lăm ". An all-zero group
    ''' gives "".
    ''' </summary>
    Public Function BaChuHai(ByVal Tien As String) As String
        BaChuHai = ""
        Select Case XetSo(Tien)
            Case 0
                BaChuHai = ""
            Case 1
                BaChuHai = "không trăm linh " & MC(Right(Tien.ToString, 1))
            Case 2
                If CDbl(Right(Tien.ToString, 1)) = 1 Then
                    BaChuHai = "không trăm mười " & MC(Right(Tien.ToString, 1))
                Else
                    BaChuHai = "không trăm mười " & MC2(Right(Tien.ToString, 1))
                End If
            Case 3
                BaChuHai = "không trăm mười "
            Case 4
                BaChuHai = MC(Left(Tien.ToString, 1)) & "trăm mười "
            Case 5
                If CDbl(Right(Tien.ToString, 1)) = 1 Then
                    BaChuHai = MC(Left(Tien.ToString, 1)) & "trăm mười " & MC(Right(Tien.ToString, 1))
                Else
                    BaChuHai = MC(Left(Tien.ToString, 1)) & "trăm mười " & MC2(Right(Tien.ToString, 1))
                End If
            Case 6
                BaChuHai = MC(Left(Tien.ToString, 1)) & "trăm " & MC(Mid(Tien.ToString, 2, 1)) & "mươi "
            Case 7
                BaChuHai = MC(Left(Tien.ToString, 1)) & "trăm " & MC(Mid(Tien.ToString, 2, 1)) & "mươi " & MC2(Right(Tien.ToString, 1))
            Case 8
                BaChuHai = MC(Left(Tien.ToString, 1)) & "trăm "
            Case 9
                BaChuHai = MC(Left(Tien.ToString, 1)) & "trăm linh " & MC(Right(Tien.ToString, 1))
            Case 10
                BaChuHai = "không trăm " & MC(Mid(Tien.ToString, 2, 1)) & "mươi "
            Case 11
                BaChuHai = "không trăm " & MC(Mid(Tien.ToString, 2, 1)) & "mươi " & MC2(Right(Tien.ToString, 1))
        End Select
    End Function
    ''' <summary>
    ''' Gives the scale word for group j: 2 for thousands, 3 for millions, 4 for thousands of
    ''' millions. It gives "" when the group is all zeros (the string is compared with 0 as a
    ''' number) and for j = 1.
    ''' </summary>
    Public Function NT(ByVal Tien As String, ByVal j As Byte) As String
        NT = ""
        If Tien = 0 Then
            NT = ""
        Else
            Select Case j
                Case 2
                    NT = "nghìn "
                Case 3
                    NT = "triệu "
                Case 4
                    NT = "tỷ "
            End Select
        End If
    End Function
    ''' <summary>
    ''' Spells a whole number of up to four groups, 12 digits at most, by joining each group's words
    ''' and scale word from the top down. More groups give a fixed message. The first letter is then
    ''' capitalised.
    ''' </summary>
    Function ChuyenChu(ByVal Tien As String) As String
        Dim i As Byte
        Dim j As Byte
        ChuyenChu = ""
        If Tien = "" Then
            Tien = "0"
        End If
        ' CLng takes any numeric text and Abs drops the sign, so "-1500" is spelled as 1500. Text
        ' that is not numeric throws.
        Tien = Math.Abs(CLng(Tien))
        i = SoNhom(Tien)
        If i = 1 Then
            ChuyenChu = BaChuMot(Tien)
        Else
            If i = 2 Then
                ChuyenChu = BaChuMot(Int(TachNhom(Tien, 2))) & NT(TachNhom(Tien, 2), 2) & BaChuHai(TachNhom(Tien, 1))
            Else
                If i = 3 Then
                    ' For "1000000" the groups are "1", "000" and "000". This gives "một " &
                    ' "triệu " & "" & "" & "", so the result is "Một triệu ".
                    ChuyenChu = BaChuMot(Int(TachNhom(Tien, 3))) & NT(TachNhom(Tien, 3), 3) & BaChuHai(TachNhom(Tien, 2)) & NT(TachNhom(Tien, 2), 2) & BaChuHai(TachNhom(Tien, 1))
                Else
                    If i = 4 Then
                        ChuyenChu = BaChuMot(Int(TachNhom(Tien, 4))) & NT(TachNhom(Tien, 4), 4) & BaChuHai(TachNhom(Tien, 3)) & NT(TachNhom(Tien, 3), 3) & BaChuHai(TachNhom(Tien, 2)) & NT(TachNhom(Tien, 2), 2) & BaChuHai(TachNhom(Tien, 1))
                    Else
                        If i > 4 Then ChuyenChu = "không chuyển được vì số đã có vựơt quá phạm vi cho phép"
                    End If
                End If
            End If
        End If
        If Not Trim(ChuyenChu) = "" Then
            ' Only the first character is raised. The result keeps the trailing space left by the
            ' digit words.
            ChuyenChu = ChuyenChu.Substring(0, 1).ToUpper() & ChuyenChu.Substring(1, ChuyenChu.Length - 1)
        End If

        Return ChuyenChu
    End Function
    ''' <summary>
    ''' Spells up to two digits after the decimal separator with BaChuMot. For example, "12.75"
    ''' takes Mid(s, 4, 2) = "75", which gives "bảy mươi lăm ". A whole number such as "12" gives
    ''' the word for 0.
    ''' </summary>
    Function SoTp(ByVal Tien As String) As String
        Dim i As Byte
        ' CDbl reads Tien by the current culture. The digits are taken one character past the
        ' integer part, whatever that separator is.
        i = Len(Fix(CDbl(Tien)).ToString)
        If i = Len(Tien.ToString) Then Tien = CStr(0) Else Tien = CLng(Mid(Tien.ToString, i + 2, 2))
        Return BaChuMot(Tien)
    End Function
    'Don vi tien te
    Function DVNgoai_te(ByVal strNgoai_te As String) As String
        ' Compares case-insensitively: "usd" gives "đô la", and any other code gives "đồng".
        Dim Str As String = strNgoai_te.ToUpper
        If Str = "USD" Then
            Return "đô la"
        Else
            Return "đồng"
        End If
    End Function
End Module

Imports GarviLin.Entity.Entity
Imports GarviLin.Machine
Imports GarviLin.UniLibrary

Namespace Global.GarviLin.Catalogue
    ''' <summary>
    ''' The type decides the edit control and the grid column. Logic gets a CheckBox, Danh_muc a
    ''' ComboBox filled from Sql_danh_muc plus a text column in the grid, So_nguyen and So_thuc a
    ''' right-aligned TextBox read as a number, and Chuoi a plain TextBox.
    ''' </summary>
    Public Enum KieuCot
        Chuoi = 0
        So_nguyen = 1
        So_thuc = 2
        Logic = 3
        Danh_muc = 4
    End Enum

    ''' <summary>One column of a catalogue table, as the screen lists and edits it.</summary>
    Public Class DMCot
        ''' <summary>
        ''' The database column name. It is also the grid column name and the key of the edit-box
        ''' dictionary, and most lookups compare it without regard to case.
        ''' </summary>
        Public Ten_truong As String
        Public Tieu_de As String
        Public Kieu As KieuCot = KieuCot.Chuoi
        ''' <summary>
        ''' Required columns get " (*)" on their label and are refused when empty by Kiem_tra. For a
        ''' Danh_muc column, required also means the list has no blank first item.
        ''' </summary>
        Public Bat_buoc As Boolean = False
        ''' <summary>
        ''' Grid column width in pixels. The last grid column is set to fill whatever width remains.
        ''' </summary>
        Public Do_rong As Integer = 150
        ''' <summary>For Danh_muc: a query whose first column is the value and second the text shown.</summary>
        Public Sql_danh_muc As String = ""

        Public Sub New(ByVal Ten_truong As String, ByVal Tieu_de As String, Optional ByVal Kieu As KieuCot = KieuCot.Chuoi,
                       Optional ByVal Bat_buoc As Boolean = False, Optional ByVal Do_rong As Integer = 150,
                       Optional ByVal Sql_danh_muc As String = "")
            Me.Ten_truong = Ten_truong
            Me.Tieu_de = Tieu_de
            Me.Kieu = Kieu
            Me.Bat_buoc = Bat_buoc
            Me.Do_rong = Do_rong
            Me.Sql_danh_muc = Sql_danh_muc
        End Sub
    End Class

    ''' <summary>
    ''' The catalogue screen the 26 frmDM... share: a grid listing the table, the edit boxes of the
    ''' current row below it, and Thêm / Sửa / Xóa / Lưu / Hủy / Đóng within the user's rights for
    ''' the function. Each screen names its table, key, code and name columns and the other columns.
    ''' </summary>
    Public Class frmDMBase
        Inherits Form

        ' What each screen names.
        Protected Ten_bang As String = ""
        ''' <summary>
        ''' Used in the WHERE of UPDATE and DELETE, to select the row again after a reload, and in
        ''' the reference check. Luu writes only the columns in Cot, so a new row's key comes from
        ''' InsertIdentity.
        ''' </summary>
        Protected Truong_khoa As String = ""
        ''' <summary>The code column, unique in the table (or within Truong_pham_vi); empty when the table has none.</summary>
        Protected Truong_ma As String = ""
        ''' <summary>The name column, never empty (unique too when the table has no code column).</summary>
        Protected Truong_ten As String = ""
        ''' <summary>The columns (comma-separated) the code is unique within (ID_tinh for the districts), or empty.</summary>
        Protected Truong_pham_vi As String = ""
        ''' <summary>A Danh_muc column the list can be narrowed by (a combo box above the list), or empty.</summary>
        Protected Truong_loc As String = ""
        ''' <summary>
        ''' Appended as is after ORDER BY. When empty, the table is read in whatever order the
        ''' database returns.
        ''' </summary>
        Protected Sap_xep As String = ""
        ''' <summary>
        ''' Shown in the duplicate-code message. When empty, Ten_hien_thi uses "danh mục" instead.
        ''' </summary>
        Protected Ten_danh_muc As String = ""
        ''' <summary>
        ''' The order of Cot sets the layout of the edit boxes, the order of the grid columns, and
        ''' the column and parameter order in INSERT and UPDATE.
        ''' </summary>
        Protected ReadOnly Cot As New List(Of DMCot)
        ''' <summary>Tables and columns that refer to this table's key: a row they use is not deleted.</summary>
        Protected ReadOnly Tham_chieu As New List(Of String())

        ''' <summary>
        ''' Selects the entry in objUser's rights that Phan_quyen reads.
        ''' </summary>
        Public FunctionID As Integer
        Public objUser As Users

        ''' <summary>
        ''' The whole table, plus one "Ten__" text column for each Danh_muc column. The grid is
        ''' bound to its DefaultView, which carries the filter.
        ''' </summary>
        Public dtDanh_muc As DataTable
        ''' <summary>
        ''' True from Them or Sua until Luu succeeds or Huy runs. While it is set, Nap_lai,
        ''' selection changes and filter changes all do nothing, so the user's input is not
        ''' overwritten.
        ''' </summary>
        Private mDang_sua As Boolean = False
        ''' <summary>
        ''' Chooses INSERT (True) or UPDATE (False) in Luu.
        ''' </summary>
        Private mThem_moi As Boolean = False
        ''' <summary>
        ''' The three rights start as allowed. Phan_quyen narrows them in OnLoad.
        ''' </summary>
        Private mQuyen_them As Boolean = True
        Private mQuyen_sua As Boolean = True
        Private mQuyen_xoa As Boolean = True
        ''' <summary>
        ''' Empty until Tao_o_nhap runs in OnLoad. This is why handlers that can fire earlier exit
        ''' when Count is 0.
        ''' </summary>
        Private ReadOnly mO_nhap As New Dictionary(Of String, Control)(StringComparer.OrdinalIgnoreCase)
        ''' <summary>
        ''' Holds one list table per column, read once. Nap_lai clears it so the lists are read
        ''' again.
        ''' </summary>
        Private ReadOnly mDanh_muc As New Dictionary(Of String, DataTable)(StringComparer.OrdinalIgnoreCase)

        Friend WithEvents grdDanhMuc As DataGridView
        Friend WithEvents pnlNhap As Panel
        Friend WithEvents pnlLenh As FlowLayoutPanel
        Friend WithEvents cmdAdd As Button
        Friend WithEvents cmdEdit As Button
        Friend WithEvents cmdDelete As Button
        Friend WithEvents cmdSave As Button
        Friend WithEvents cmdCancel As Button
        Friend WithEvents cmdClose As Button
        Friend WithEvents lblLoc As Label
        Friend WithEvents cmbLoc As ComboBox

        ''' <summary>
        ''' Takes the function and user from the globals in mdlCommon.
        ''' </summary>
        Public Sub New()
            Me.New(mdlCommon.gFunctionID, mdlCommon.gobjUser)
        End Sub

        Public Sub New(ByVal FunctionID As Integer, ByVal objUser As Users)
            Me.FunctionID = FunctionID
            Me.objUser = objUser
            InitializeComponent()
        End Sub

        Private Sub InitializeComponent()
            Me.SuspendLayout()
            Me.Name = Me.GetType().Name
            Me.Text = "Danh mục"
            Me.ClientSize = New Size(900, 600)
            Me.MinimumSize = New Size(640, 420)
            Me.StartPosition = FormStartPosition.CenterScreen
            Me.Font = New Font("Arial", 9.0!)
            Me.KeyPreview = True

            grdDanhMuc = New DataGridView With {.Name = "grdDanhMuc", .Dock = DockStyle.Fill, .ReadOnly = True,
                .AllowUserToAddRows = False, .AllowUserToDeleteRows = False, .MultiSelect = False,
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .AutoGenerateColumns = False,
                .RowHeadersWidth = 30, .BackgroundColor = SystemColors.Window}
            pnlNhap = New Panel With {.Name = "pnlNhap", .Dock = DockStyle.Bottom, .Height = 80, .BorderStyle = BorderStyle.FixedSingle}
            pnlLenh = New FlowLayoutPanel With {.Name = "pnlLenh", .Dock = DockStyle.Top, .Height = 38,
                .Padding = New Padding(4), .WrapContents = False}
            cmdAdd = Nut("cmdAdd", "Thêm")
            cmdEdit = Nut("cmdEdit", "Sửa")
            cmdDelete = Nut("cmdDelete", "Xóa")
            cmdSave = Nut("cmdSave", "Lưu")
            cmdCancel = Nut("cmdCancel", "Hủy")
            cmdClose = Nut("cmdClose", "Đóng")
            lblLoc = New Label With {.Name = "lblLoc", .AutoSize = False, .Size = New Size(110, 28),
                .TextAlign = ContentAlignment.MiddleRight, .Visible = False, .Margin = New Padding(20, 0, 4, 0)}
            cmbLoc = New ComboBox With {.Name = "cmbLoc", .DropDownStyle = ComboBoxStyle.DropDownList, .Width = 220,
                .Visible = False, .Margin = New Padding(0, 4, 0, 0)}
            pnlLenh.Controls.AddRange(New Control() {cmdAdd, cmdEdit, cmdDelete, cmdSave, cmdCancel, cmdClose, lblLoc, cmbLoc})

            ' The grid is added first so that it fills what the bars docked top and bottom leave.
            Me.Controls.Add(grdDanhMuc)
            Me.Controls.Add(pnlNhap)
            Me.Controls.Add(pnlLenh)
            Me.CancelButton = Nothing
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Makes one command button, 80 by 28 pixels, for the top bar.
        ''' </summary>
        Private Shared Function Nut(ByVal Ten As String, ByVal Tieu_de As String) As Button
            Return New Button With {.Name = Ten, .Text = Tieu_de, .Size = New Size(80, 28), .Margin = New Padding(2, 0, 2, 0)}
        End Function

        ''' <summary>The table, key, code and name columns this screen names (read-only, for callers and tests).</summary>
        Public ReadOnly Property Bang() As String
            Get
                Return Ten_bang
            End Get
        End Property

        Public ReadOnly Property Cot_khoa() As String
            Get
                Return Truong_khoa
            End Get
        End Property

        Public ReadOnly Property Cot_ma() As String
            Get
                Return Truong_ma
            End Get
        End Property

        Public ReadOnly Property Cot_ten() As String
            Get
                Return Truong_ten
            End Get
        End Property

        Public ReadOnly Property Ds_cot() As IList(Of DMCot)
            Get
                ' Returns a read-only wrapper, so callers cannot add to or remove from the
                ' columns.
                Return Cot.AsReadOnly()
            End Get
        End Property

        ''' <summary>Names a table column that holds this table's key, so rows in use are kept.</summary>
        Protected Sub Them_tham_chieu(ByVal Bang As String, ByVal Truong As String)
            ' Each entry is a {table, column} pair. Dang_su_dung counts rows in that table whose
            ' column equals this table's key.
            Tham_chieu.Add(New String() {Bang, Truong})
        End Sub

        ''' <summary>The first referring table that uses the key, or "" (a table the database lacks is passed over).</summary>
        Private Function Dang_su_dung(ByVal ID As Object) As String
            ' The pairs are checked in the order they were added, and the first table that has a
            ' match is reported.
            For Each tc As String() In Tham_chieu
                Dim so As Integer = 0
                Try
                    ' Example: {"dmHuyen", "ID_tinh"} with ID 5 runs SELECT COUNT(*) FROM dmHuyen
                    ' WHERE ID_tinh = @ID.
                    so = CInt(UDB.ExecuteScalar("SELECT COUNT(*) FROM " & tc(0) & " WHERE " & tc(1) & " = @ID", "@ID", ID))
                Catch ex As Exception
                    ' Any error while counting, such as a table the database lacks, counts as no
                    ' use.
                    so = 0
                End Try
                If so > 0 Then Return tc(0)
            Next
            ' "" means no referring table uses the key, so the delete may go ahead.
            Return ""
        End Function

        ''' <summary>Adds a column to the list and an edit box for it.</summary>
        Protected Function Them_cot(ByVal Ten_truong As String, ByVal Tieu_de As String, Optional ByVal Kieu As KieuCot = KieuCot.Chuoi,
                                    Optional ByVal Bat_buoc As Boolean = False, Optional ByVal Do_rong As Integer = 150,
                                    Optional ByVal Sql_danh_muc As String = "") As DMCot
            ' Subclasses call this to build Cot, so the screen's layout follows the order of their
            ' calls.
            Dim c As New DMCot(Ten_truong, Tieu_de, Kieu, Bat_buoc, Do_rong, Sql_danh_muc)
            Cot.Add(c)
            Return c
        End Function

#Region "Nạp dữ liệu"
        ''' <summary>
        ''' The order of these steps matters. Load_danh_sach ends in Hien_thi, which needs the edit
        ''' boxes Tao_o_nhap makes. Tao_o_nhap also fills the list cache that Load_danh_sach reads
        ''' for the text columns. Trang_thai needs both the rights and the current row.
        ''' </summary>
        Protected Overrides Sub OnLoad(ByVal e As EventArgs)
            MyBase.OnLoad(e)
            Try
                Tao_o_nhap()
                Tao_cot_luoi()
                Load_danh_sach()
                Phan_quyen()
                Trang_thai(False)
            Catch ex As Exception
                ' A failure while loading is shown as a message, and the form stays open.
                Thongbao(ex.Message)
            End Try
        End Sub

        ''' <summary>Reads the rights of objUser for FunctionID, as SetQuyenTruyCap does: no entry (or no user) leaves all allowed.</summary>
        Private Sub Phan_quyen()
            ' Resets all three rights to allowed, so a missing user or a missing entry leaves
            ' everything permitted.
            mQuyen_them = True : mQuyen_sua = True : mQuyen_xoa = True
            If objUser Is Nothing Then Exit Sub
            ' A negative index means the user has no entry for this function.
            Dim vitri As Integer = objUser.Quyen.Tim_idx(FunctionID)
            If vitri < 0 Then Exit Sub
            Dim q As Quyen = objUser.Quyen.Quyen(vitri)
            ' Any non-zero value grants the right, and 0 withholds it.
            mQuyen_them = q.Them <> 0
            mQuyen_sua = q.Sua <> 0
            mQuyen_xoa = q.Xoa <> 0
        End Sub

        Public ReadOnly Property Quyen_them() As Boolean
            Get
                Return mQuyen_them
            End Get
        End Property

        Public ReadOnly Property Quyen_sua() As Boolean
            Get
                Return mQuyen_sua
            End Get
        End Property

        Public ReadOnly Property Quyen_xoa() As Boolean
            Get
                Return mQuyen_xoa
            End Get
        End Property

        Private Function Danh_muc(ByVal c As DMCot) As DataTable
            ' The query runs only the first time a column's list is asked for. Later calls return
            ' the cached table until Nap_lai clears the cache.
            If Not mDanh_muc.ContainsKey(c.Ten_truong) Then
                Dim dt As DataTable = UDB.SelectTable(c.Sql_danh_muc)
                ' The first two columns are renamed whatever aliases the query used, so the rest
                ' of the code can refer to Gia_tri and Hien_thi. The query must return at least
                ' two columns.
                dt.Columns(0).ColumnName = "Gia_tri"
                dt.Columns(1).ColumnName = "Hien_thi"
                mDanh_muc(c.Ten_truong) = dt
            End If
            Return mDanh_muc(c.Ten_truong)
        End Function

        ''' <summary>The edit boxes, two label and box pairs a row.</summary>
        Private Sub Tao_o_nhap()
            pnlNhap.Controls.Clear()
            mO_nhap.Clear()
            Dim i As Integer = 0
            For Each c As DMCot In Cot
                ' Two columns of boxes. Example: i = 0 sits at (10, 10), i = 1 at (430, 10), and i
                ' = 2 at (10, 40).
                Dim x As Integer = 10 + (i Mod 2) * 420
                Dim y As Integer = 10 + (i \ 2) * 30
                Dim lbl As New Label With {.Name = "lbl" & c.Ten_truong, .Text = c.Tieu_de & If(c.Bat_buoc, " (*)", ""),
                    .Location = New Point(x, y + 3), .Size = New Size(150, 20), .TextAlign = ContentAlignment.MiddleLeft}
                Dim o As Control
                Select Case c.Kieu
                    Case KieuCot.Logic
                        o = New CheckBox With {.Name = "chk" & c.Ten_truong, .Text = "", .Size = New Size(24, 22)}
                    Case KieuCot.Danh_muc
                        Dim cmb As New ComboBox With {.Name = "cmb" & c.Ten_truong, .DropDownStyle = ComboBoxStyle.DropDownList,
                            .Size = New Size(250, 22)}
                        ' An optional list gets a blank first item whose value is DBNull. A
                        ' required list has none, so the user must pick a real value.
                        Gan_danh_muc(cmb, c, If(c.Bat_buoc, Nothing, ""))
                        o = cmb
                    Case Else
                        o = New TextBox With {.Name = "txt" & c.Ten_truong, .Size = New Size(250, 22)}
                        If c.Kieu <> KieuCot.Chuoi Then CType(o, TextBox).TextAlign = HorizontalAlignment.Right
                End Select
                o.Location = New Point(x + 155, y)
                pnlNhap.Controls.Add(lbl)
                pnlNhap.Controls.Add(o)
                ' The box is stored under the column name, which is how Hien_thi, Gia_tri and
                ' Trang_thai find it later.
                mO_nhap(c.Ten_truong) = o
                i += 1
            Next
            ' Height fits the number of box rows. Example: 5 columns give (5 + 1) \ 2 = 3 rows, so
            ' 20 + 90 = 110 pixels.
            pnlNhap.Height = 20 + ((Cot.Count + 1) \ 2) * 30

            If Truong_loc <> "" Then
                ' Truong_loc must name a column in Cot that has a Sql_danh_muc, because the label
                ' and the list both come from that column.
                Dim c As DMCot = Cot.Find(Function(k) String.Compare(k.Ten_truong, Truong_loc, True) = 0)
                lblLoc.Text = c.Tieu_de & ":"
                ' The first item, "(Tất cả)", carries DBNull as its value and means no filter.
                Gan_danh_muc(cmbLoc, c, "(Tất cả)")
                lblLoc.Visible = True
                cmbLoc.Visible = True
            End If
        End Sub

        ''' <summary>Fills a combo box with a column's list, after a first empty item when Dong_dau is not Nothing.</summary>
        Private Sub Gan_danh_muc(ByVal cmb As ComboBox, ByVal c As DMCot, ByVal Dong_dau As String)
            ' Copy gives each combo box its own table. Adding the blank row then leaves the cached
            ' list that Van_ban searches unchanged.
            Dim dt As DataTable = Danh_muc(c).Copy()
            If Dong_dau IsNot Nothing Then
                Dim r As DataRow = dt.NewRow()
                r("Gia_tri") = DBNull.Value
                r("Hien_thi") = Dong_dau
                ' The blank row goes at index 0. Dat_gia_tri relies on that position when it picks
                ' the blank item for an empty value.
                dt.Rows.InsertAt(r, 0)
            End If
            cmb.DataSource = dt
            cmb.ValueMember = "Gia_tri"
            cmb.DisplayMember = "Hien_thi"
        End Sub

        ''' <summary>
        ''' Reads the referenced lists and the table again, keeping the current row and filter, so a
        ''' change made in another screen (a new province for the districts) shows here.
        ''' </summary>
        Public Sub Nap_lai()
            ' Skipped while editing, which would overwrite the user's input, and before OnLoad has
            ' built the boxes.
            If mDang_sua OrElse mO_nhap.Count = 0 Then Exit Sub
            ' Remembers the current row's key, so that Load_danh_sach can select the same row
            ' again after the reload.
            Dim ID As Object = If(Dong_hien_tai Is Nothing, Nothing, Dong_hien_tai(Truong_khoa))
            mDanh_muc.Clear()
            For Each c As DMCot In Cot
                If c.Kieu = KieuCot.Danh_muc Then Gan_danh_muc(CType(mO_nhap(c.Ten_truong), ComboBox), c, If(c.Bat_buoc, Nothing, ""))
            Next
            If Truong_loc <> "" Then
                ' Keeps the chosen filter value across the rebind. If that value has gone from the
                ' list, the combo box falls back to "(Tất cả)".
                Dim loc As Object = cmbLoc.SelectedValue
                ' Rebinding cmbLoc raises SelectedIndexChanged. This flag makes the handler ignore
                ' it, because Load_danh_sach below applies the filter anyway.
                mNap_loc = True
                Gan_danh_muc(cmbLoc, Cot.Find(Function(k) String.Compare(k.Ten_truong, Truong_loc, True) = 0), "(Tất cả)")
                If loc IsNot Nothing AndAlso Not IsDBNull(loc) Then cmbLoc.SelectedValue = loc
                If cmbLoc.SelectedIndex < 0 AndAlso cmbLoc.Items.Count > 0 Then cmbLoc.SelectedIndex = 0
                mNap_loc = False
            End If
            Load_danh_sach(ID)
            Trang_thai(False)
        End Sub

        Private mNap_loc As Boolean = False

        Protected Overrides Sub OnActivated(ByVal e As EventArgs)
            MyBase.OnActivated(e)
            ' Lets the Select override know whether activation already ran during MyBase.Select.
            mKich_hoat = True
            Try
                Nap_lai()
            Catch ex As Exception
                Thongbao(ex.Message)
            End Try
        End Sub

        Private mKich_hoat As Boolean = False

        ' frmMain brings an open screen forward with Select(), which under Mono raises no Activated.
        Protected Overrides Sub [Select](ByVal directed As Boolean, ByVal forward As Boolean)
            ' Cleared first, so that only an Activated raised inside MyBase.Select counts. Without
            ' it, Nap_lai would run a second time.
            mKich_hoat = False
            MyBase.Select(directed, forward)
            ' Calls OnActivated only when the form is an MDI child and no Activated came, so
            ' Nap_lai still refreshes the screen.
            If IsMdiChild AndAlso Not mKich_hoat Then OnActivated(EventArgs.Empty)
        End Sub

        Private Sub Tao_cot_luoi()
            grdDanhMuc.Columns.Clear()
            For Each c As DMCot In Cot
                Dim col As DataGridViewColumn
                Select Case c.Kieu
                    Case KieuCot.Logic
                        col = New DataGridViewCheckBoxColumn()
                    Case KieuCot.Danh_muc
                        ' The list's text, which Load_danh_sach puts in a column of its own.
                        col = New DataGridViewTextBoxColumn()
                    Case Else
                        col = New DataGridViewTextBoxColumn()
                        If c.Kieu <> KieuCot.Chuoi Then col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End Select
                col.Name = c.Ten_truong
                ' A Danh_muc column binds to its "Ten__" text column, so the grid shows the list's
                ' text rather than the stored value. The column's Name stays Ten_truong.
                col.DataPropertyName = If(c.Kieu = KieuCot.Danh_muc, Cot_hien_thi(c), c.Ten_truong)
                col.HeaderText = c.Tieu_de
                col.Width = c.Do_rong
                col.ReadOnly = True
                col.SortMode = DataGridViewColumnSortMode.Automatic
                grdDanhMuc.Columns.Add(col)
            Next
            If grdDanhMuc.Columns.Count > 0 Then
                ' The last column takes up the width left over by the fixed widths before it.
                grdDanhMuc.Columns(grdDanhMuc.Columns.Count - 1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            End If
        End Sub

        ''' <summary>Reads the table again and shows it; the row whose key is ID_chon becomes current.</summary>
        Public Sub Load_danh_sach(Optional ByVal ID_chon As Object = Nothing)
            ' Reads every column of the table, including any the screen does not list, and
            ' replaces dtDanh_muc each time.
            Dim sql As String = "SELECT * FROM " & Ten_bang
            If Sap_xep <> "" Then sql &= " ORDER BY " & Sap_xep
            dtDanh_muc = UDB.SelectTable(sql)
            For Each c As DMCot In Cot
                If c.Kieu <> KieuCot.Danh_muc Then Continue For
                Dim ten As String = Cot_hien_thi(c)
                ' The text column is added only if the table does not already have one of that
                ' name.
                If Not dtDanh_muc.Columns.Contains(ten) Then dtDanh_muc.Columns.Add(ten, GetType(String))
                For Each r As DataRow In dtDanh_muc.Rows
                    ' Example: an ID_tinh of 5 whose list row has the text "A" gives Ten__ID_tinh
                    ' = "A". A value missing from the list shows as "5".
                    r(ten) = Van_ban(c, r(c.Ten_truong))
                Next
            Next
            Dim dv As DataView = dtDanh_muc.DefaultView
            ' The filter is set before binding, so the grid never shows the unfiltered table.
            dv.RowFilter = Loc_hien_tai()
            grdDanhMuc.DataSource = dv
            ' When ID_chon is Nothing, or its row is filtered out, the grid keeps whatever row
            ' binding made current.
            If ID_chon IsNot Nothing Then Chon_dong(ID_chon)
            Hien_thi()
        End Sub

        ''' <summary>
        ''' Example: "ID_tinh" becomes "Ten__ID_tinh".
        ''' </summary>
        Private Shared Function Cot_hien_thi(ByVal c As DMCot) As String
            Return "Ten__" & c.Ten_truong
        End Function

        Private Function Loc_hien_tai() As String
            ' Index 0 is "(Tất cả)", so an index of 0 or less, or a DBNull value, means no filter.
            If Truong_loc = "" OrElse cmbLoc.SelectedIndex <= 0 OrElse IsDBNull(cmbLoc.SelectedValue) Then Return ""
            ' Example: Truong_loc "ID_tinh" with value 5 gives the row filter "ID_tinh = 5". The
            ' value is written without quotes.
            Return Truong_loc & " = " & CStr(cmbLoc.SelectedValue)
        End Function

        Private Sub cmbLoc_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbLoc.SelectedIndexChanged
            ' Ignored before the table is loaded, while editing, and while Nap_lai rebinds the
            ' combo box.
            If dtDanh_muc Is Nothing OrElse mDang_sua OrElse mNap_loc Then Exit Sub
            Try
                dtDanh_muc.DefaultView.RowFilter = Loc_hien_tai()
                Hien_thi()
                ' A new filter can change the current row or leave none, so the buttons are set
                ' again.
                Trang_thai(False)
            Catch ex As Exception
                Thongbao(ex.Message)
            End Try
        End Sub

        Private Sub Chon_dong(ByVal ID As Object)
            For Each r As DataGridViewRow In grdDanhMuc.Rows
                Dim drv As DataRowView = TryCast(r.DataBoundItem, DataRowView)
                ' Keys are compared as text, so that an Integer 5 and a Long 5 match.
                If drv IsNot Nothing AndAlso drv(Truong_khoa).ToString = ID.ToString Then
                    ' Making the cell current moves the selection, which raises SelectionChanged
                    ' and refreshes the edit boxes.
                    grdDanhMuc.CurrentCell = r.Cells(0)
                    Exit Sub
                End If
            Next
        End Sub

        ''' <summary>The row the grid points at, or Nothing.</summary>
        Public ReadOnly Property Dong_hien_tai() As DataRowView
            Get
                ' Nothing when the grid is empty or every row is filtered out.
                If grdDanhMuc.CurrentRow Is Nothing Then Return Nothing
                Return TryCast(grdDanhMuc.CurrentRow.DataBoundItem, DataRowView)
            End Get
        End Property

        ''' <summary>The edit box of a column (TextBox, ComboBox or CheckBox).</summary>
        Public Function O_nhap(ByVal Ten_truong As String) As Control
            ' Gives Nothing for a name that has no edit box, instead of throwing.
            If mO_nhap.ContainsKey(Ten_truong) Then Return mO_nhap(Ten_truong)
            Return Nothing
        End Function

        ''' <summary>Puts the current row's values in the edit boxes.</summary>
        Private Sub Hien_thi()
            Dim drv As DataRowView = Dong_hien_tai
            For Each c As DMCot In Cot
                Dim v As Object = DBNull.Value
                ' With no current row, or a column missing from the table, the box gets DBNull,
                ' which shows as empty.
                If drv IsNot Nothing AndAlso drv.Row.Table.Columns.Contains(c.Ten_truong) Then v = drv(c.Ten_truong)
                Dat_gia_tri(c, v)
            Next
        End Sub

        ''' <summary>Leaves a bound combo box with nothing chosen (the second call is needed when the first lands on an item).</summary>
        Private Shared Sub Bo_chon(ByVal cmb As ComboBox)
            cmb.SelectedIndex = -1
            If cmb.SelectedIndex <> -1 Then cmb.SelectedIndex = -1
        End Sub

        Private Sub Dat_gia_tri(ByVal c As DMCot, ByVal v As Object)
            Dim o As Control = mO_nhap(c.Ten_truong)
            Select Case c.Kieu
                Case KieuCot.Logic
                    ' DBNull and Nothing both leave the box unchecked. Any other value goes
                    ' through CBool.
                    CType(o, CheckBox).Checked = Not IsDBNull(v) AndAlso v IsNot Nothing AndAlso CBool(v)
                Case KieuCot.Danh_muc
                    Dim cmb As ComboBox = CType(o, ComboBox)
                    If IsDBNull(v) OrElse v Is Nothing Then
                        ' An optional list selects its blank item at index 0. A required list, or
                        ' one with no items, shows nothing chosen.
                        If c.Bat_buoc OrElse cmb.Items.Count = 0 Then Bo_chon(cmb) Else cmb.SelectedIndex = 0
                    Else
                        cmb.SelectedValue = v
                        If cmb.SelectedValue Is Nothing OrElse cmb.SelectedValue.ToString <> v.ToString Then
                            ' The value may come back as another numeric type than the list's.
                            Bo_chon(cmb)
                            Dim dt As DataTable = CType(cmb.DataSource, DataTable)
                            For k As Integer = 0 To dt.Rows.Count - 1
                                ' Compares the values as text, for example a Long 5 and an Integer
                                ' 5. A value not found anywhere in the list leaves nothing chosen.
                                If dt.Rows(k)("Gia_tri").ToString = v.ToString Then cmb.SelectedIndex = k : Exit For
                            Next
                        End If
                    End If
                Case Else
                    ' Plain ToString, so numbers show in the current culture's format.
                    o.Text = If(IsDBNull(v) OrElse v Is Nothing, "", v.ToString)
            End Select
        End Sub
#End Region

#Region "Trạng thái"
        Private Sub Trang_thai(ByVal Dang_sua As Boolean)
            mDang_sua = Dang_sua
            Dim co_dong As Boolean = Dong_hien_tai IsNot Nothing
            ' Add needs the right and no edit in progress. Edit and Delete also need a current
            ' row.
            cmdAdd.Enabled = Not Dang_sua AndAlso mQuyen_them
            cmdEdit.Enabled = Not Dang_sua AndAlso mQuyen_sua AndAlso co_dong
            cmdDelete.Enabled = Not Dang_sua AndAlso mQuyen_xoa AndAlso co_dong
            cmdSave.Enabled = Dang_sua
            cmdCancel.Enabled = Dang_sua
            cmbLoc.Enabled = Not Dang_sua
            ' The grid and the filter are locked while editing, so the current row cannot change.
            ' Luu reads the key of the row being edited from that current row.
            grdDanhMuc.Enabled = Not Dang_sua
            For Each o As Control In mO_nhap.Values
                If TypeOf o Is TextBox Then
                    ' A TextBox is made read-only rather than disabled, so its text stays readable
                    ' and can still be selected. Other controls are disabled.
                    CType(o, TextBox).ReadOnly = Not Dang_sua
                Else
                    o.Enabled = Dang_sua
                End If
            Next
        End Sub

        Public ReadOnly Property Dang_sua() As Boolean
            Get
                Return mDang_sua
            End Get
        End Property

        Private Sub grdDanhMuc_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles grdDanhMuc.SelectionChanged
            ' While editing, or before the boxes exist, a change of selection must not refill the
            ' boxes.
            If mDang_sua OrElse mO_nhap.Count = 0 Then Exit Sub
            Hien_thi()
            Trang_thai(False)
        End Sub

        Private Sub grdDanhMuc_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles grdDanhMuc.DataError
            ' A value the grid cannot show stays as it is rather than raising a dialog.
            e.ThrowException = False
        End Sub

        Private Sub grdDanhMuc_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles grdDanhMuc.CellDoubleClick
            ' Double-clicking a row edits it only when Edit is enabled, which means the right is
            ' held and no edit is in progress. Header clicks give a RowIndex of -1 and are
            ' ignored.
            If e.RowIndex >= 0 AndAlso cmdEdit.Enabled Then Sua()
        End Sub
#End Region

#Region "Thêm, sửa, xóa, lưu"
        ''' <summary>Clears the edit boxes for a new row.</summary>
        Public Sub Them()
            If Not mQuyen_them Then
                Thongbao("Bạn không có quyền thêm dữ liệu trong chức năng này")
                Exit Sub
            End If
            ' The flag is set before Trang_thai, so Luu will INSERT.
            mThem_moi = True
            Trang_thai(True)
            For Each c As DMCot In Cot
                Dim v As Object = DBNull.Value
                ' When the list is filtered, a new row starts with the filter's value in that
                ' column. Every other box starts empty.
                If String.Compare(c.Ten_truong, Truong_loc, True) = 0 AndAlso cmbLoc.SelectedIndex > 0 Then v = cmbLoc.SelectedValue
                Dat_gia_tri(c, v)
            Next
            ' Focus goes to the box of the first column in Cot, if the screen has any columns.
            Dim dau As Control = If(Cot.Count > 0, mO_nhap(Cot(0).Ten_truong), Nothing)
            If dau IsNot Nothing Then dau.Focus()
        End Sub

        ''' <summary>Opens the current row for changes.</summary>
        Public Sub Sua()
            If Not mQuyen_sua Then
                Thongbao("Bạn không có quyền sửa dữ liệu trong chức năng này")
                Exit Sub
            End If
            If Dong_hien_tai Is Nothing Then
                Thongbao("Bạn chưa chọn dòng cần sửa")
                Exit Sub
            End If
            mThem_moi = False
            ' Refills the boxes from the row, which discards anything left in them from an earlier
            ' edit.
            Hien_thi()
            Trang_thai(True)
        End Sub

        ''' <summary>Leaves the edit without saving.</summary>
        Public Sub Huy()
            mThem_moi = False
            ' Ends the edit state, refills the boxes from the current row (for a new row this
            ' throws away what was typed), then sets the buttons again after the refill.
            Trang_thai(False)
            Hien_thi()
            Trang_thai(False)
        End Sub

        ''' <summary>The value of a column's edit box, DBNull when empty; Nothing when a number does not parse.</summary>
        Private Function Gia_tri(ByVal c As DMCot) As Object
            Dim o As Control = mO_nhap(c.Ten_truong)
            Select Case c.Kieu
                Case KieuCot.Logic
                    ' Always True or False, never DBNull, so a Logic column is never seen as
                    ' empty.
                    Return CType(o, CheckBox).Checked
                Case KieuCot.Danh_muc
                    Dim cmb As ComboBox = CType(o, ComboBox)
                    ' No selection, or the blank item, gives DBNull.
                    If cmb.SelectedIndex < 0 OrElse cmb.SelectedValue Is Nothing Then Return DBNull.Value
                    Return cmb.SelectedValue
                Case KieuCot.So_nguyen, KieuCot.So_thuc
                    Dim s As String = o.Text.Trim
                    If s = "" Then Return DBNull.Value
                    Dim d As Double
                    ' Tries the current culture with thousand separators first, then the invariant
                    ' culture. Example: "2,5" reads as 2.5 in a culture with a comma decimal. Text
                    ' that neither reads gives Nothing, which Kiem_tra reports as not a number.
                    If Not Double.TryParse(s, Globalization.NumberStyles.Float Or Globalization.NumberStyles.AllowThousands, Globalization.CultureInfo.CurrentCulture, d) AndAlso
                       Not Double.TryParse(s, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, d) Then Return Nothing
                    If c.Kieu = KieuCot.So_nguyen Then
                        ' Example: 3.0 becomes 3, while 3.5 gives Nothing, which is reported as
                        ' "phải là số nguyên".
                        If d <> Math.Floor(d) Then Return Nothing
                        ' A whole number outside the Integer range makes CInt throw. Luu catches
                        ' that and shows the message.
                        Return CInt(d)
                    End If
                    Return d
                Case Else
                    Dim s As String = o.Text.Trim
                    If s = "" Then Return DBNull.Value
                    Return s
            End Select
        End Function

        Private Function Dem_trung(ByVal Truong As String, ByVal Gia_tri As Object, ByVal ID As Object,
                                   ByVal gt As Dictionary(Of String, Object)) As Integer
            ' Counts other rows with the same value in the given column. Example with
            ' Truong_pham_vi "ID_tinh": WHERE Ma = @Gia_tri AND ID <> @ID AND ID_tinh = @Pham_vi0.
            Dim sql As String = "SELECT COUNT(*) FROM " & Ten_bang & " WHERE " & Truong & " = @Gia_tri"
            Dim args As New List(Of Object) From {"@Gia_tri", Gia_tri}
            ' For a new row the ID is Nothing, so every existing row is counted.
            If ID IsNot Nothing Then
                sql &= " AND " & Truong_khoa & " <> @ID"
                args.Add("@ID") : args.Add(ID)
            End If
            Dim i As Integer = 0
            For Each pv As String In Pham_vi()
                ' A scope column that is not among the edit boxes counts as DBNull.
                Dim v As Object = If(gt.ContainsKey(pv), gt(pv), DBNull.Value)
                If IsDBNull(v) Then
                    ' A NULL scope uses IS NULL, because "= NULL" never matches, and a code among
                    ' rows with no scope would then go unchecked.
                    sql &= " AND " & pv & " IS NULL"
                Else
                    sql &= " AND " & pv & " = @Pham_vi" & i
                    args.Add("@Pham_vi" & i) : args.Add(v)
                End If
                i += 1
            Next
            Return CInt(UDB.ExecuteScalar(sql, args.ToArray()))
        End Function

        Private Function Pham_vi() As String()
            If Truong_pham_vi = "" Then Return New String() {}
            ' Example: "ID_tinh, Loai" gives {"ID_tinh", "Loai"}. An empty value gives no scope
            ' columns.
            Return Truong_pham_vi.Split(New Char() {","c}, StringSplitOptions.RemoveEmptyEntries).Select(Function(x) x.Trim).ToArray()
        End Function

        ''' <summary>The text a value shows: the list's text for a Danh_muc column.</summary>
        Private Function Van_ban(ByVal c As DMCot, ByVal v As Object) As String
            If v Is Nothing OrElse IsDBNull(v) Then Return ""
            If c.Kieu = KieuCot.Danh_muc Then
                ' Searches the cached list row by row, comparing values as text, the same way
                ' Dat_gia_tri does.
                For Each r As DataRow In Danh_muc(c).Rows
                    If r("Gia_tri").ToString = v.ToString Then Return r("Hien_thi").ToString
                Next
            End If
            ' Non-list values, and list values not found in the list, show their raw text.
            Return v.ToString
        End Function

        Private Function Loi(ByVal c As DMCot, ByVal Noi_dung As String) As Boolean
            Thongbao(Noi_dung, MsgBoxStyle.Exclamation)
            Dim o As Control = mO_nhap(c.Ten_truong)
            ' Focus goes to the box only when it can take focus.
            If o.CanFocus Then o.Focus()
            ' Always returns False, so a check can end with Return Loi(...).
            Return False
        End Function

        ''' <summary>Checks the boxes: the name and the required fields filled, numbers that read, no duplicate code.</summary>
        Private Function Kiem_tra(ByVal gt As Dictionary(Of String, Object), ByVal ID As Object) As Boolean
            For Each c As DMCot In Cot
                Dim v As Object = gt(c.Ten_truong)
                ' Nothing is how Gia_tri marks a number that did not read. The check runs column
                ' by column in Cot order, and the first bad column is the one reported.
                If v Is Nothing Then Return Loi(c, c.Tieu_de & " phải là số" & If(c.Kieu = KieuCot.So_nguyen, " nguyên", ""))
                ' The name and code columns are required even when Bat_buoc is False.
                Dim bat_buoc As Boolean = c.Bat_buoc OrElse String.Compare(c.Ten_truong, Truong_ten, True) = 0 OrElse
                                          String.Compare(c.Ten_truong, Truong_ma, True) = 0
                If bat_buoc AndAlso IsDBNull(v) Then
                    If c.Kieu = KieuCot.Danh_muc Then Return Loi(c, "Bạn chưa chọn " & c.Tieu_de.ToLower)
                    Return Loi(c, "Bạn chưa nhập " & c.Tieu_de.ToLower)
                End If
            Next
            ' Uniqueness is checked on the code column, or on the name column when the table has
            ' no code column.
            Dim truong_duy_nhat As String = If(Truong_ma <> "", Truong_ma, Truong_ten)
            Dim cd As DMCot = Cot.Find(Function(k) String.Compare(k.Ten_truong, truong_duy_nhat, True) = 0)
            ' No uniqueness check is made when that column is not in Cot, or when its value is
            ' empty.
            If cd IsNot Nothing AndAlso Not IsDBNull(gt(cd.Ten_truong)) Then
                If Dem_trung(cd.Ten_truong, gt(cd.Ten_truong), ID, gt) > 0 Then
                    ' The message shows the value as Van_ban renders it, so a list value appears
                    ' as its text.
                    Return Loi(cd, cd.Tieu_de & " '" & Van_ban(cd, gt(cd.Ten_truong)) & "' đã có trong " & Ten_hien_thi() & ", bạn hãy nhập " & cd.Tieu_de.ToLower & " khác")
                End If
            End If
            Return True
        End Function

        Private Function Ten_hien_thi() As String
            If Ten_danh_muc <> "" Then Return Ten_danh_muc
            Return "danh mục"
        End Function

        ''' <summary>Saves the new or changed row; False (with a message) when a check fails.</summary>
        Public Function Luu() As Boolean
            ' Does nothing outside an edit, so calling Luu while not editing saves nothing.
            If Not mDang_sua Then Return False
            Try
                Dim gt As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
                For Each c As DMCot In Cot
                    gt(c.Ten_truong) = Gia_tri(c)
                Next
                Dim ID As Object = Nothing
                ' When updating, the key comes from the current row. The grid is locked during the
                ' edit, so this is the row Sua opened.
                If Not mThem_moi Then ID = Dong_hien_tai(Truong_khoa)
                If Not Kiem_tra(gt, ID) Then Return False

                Dim args As New List(Of Object)
                Dim ds_cot As New List(Of String)
                Dim ds_tham_so As New List(Of String)
                ' One parameter per column in Cot order. Example: Ma and Ten give INSERT INTO t
                ' (Ma, Ten) VALUES (@p0, @p1).
                For i As Integer = 0 To Cot.Count - 1
                    ds_cot.Add(Cot(i).Ten_truong)
                    ds_tham_so.Add("@p" & i)
                    args.Add("@p" & i) : args.Add(gt(Cot(i).Ten_truong))
                Next
                If mThem_moi Then
                    ' The rights are checked again here because Luu is public and can be called
                    ' without the buttons.
                    If Not mQuyen_them Then Thongbao("Bạn không có quyền thêm dữ liệu trong chức năng này") : Return False
                    ' The new key is kept so that Load_danh_sach can select the inserted row.
                    ID = UDB.InsertIdentity("INSERT INTO " & Ten_bang & " (" & String.Join(", ", ds_cot) & ") VALUES (" &
                                            String.Join(", ", ds_tham_so) & ")", args.ToArray())
                Else
                    If Not mQuyen_sua Then Thongbao("Bạn không có quyền sửa dữ liệu trong chức năng này") : Return False
                    Dim gan As New List(Of String)
                    For i As Integer = 0 To ds_cot.Count - 1
                        ' Example: "Ma = @p0", and the pairs are joined into the SET list.
                        gan.Add(ds_cot(i) & " = " & ds_tham_so(i))
                    Next
                    args.Add("@ID") : args.Add(ID)
                    UDB.ExecuteSQL("UPDATE " & Ten_bang & " SET " & String.Join(", ", gan) & " WHERE " & Truong_khoa & " = @ID", args.ToArray())
                End If
                ' The flags are cleared before the reload, so the SelectionChanged raised while
                ' reselecting refills the boxes instead of being ignored.
                mThem_moi = False
                mDang_sua = False
                Load_danh_sach(ID)
                Trang_thai(False)
                Return True
            Catch ex As Exception
                ' On an error the edit state is kept, so the user can correct the values and save
                ' again.
                Thongbao(ex.Message)
                Return False
            End Try
        End Function

        ''' <summary>Deletes the current row, after asking when Hoi is True.</summary>
        Public Function Xoa(Optional ByVal Hoi As Boolean = True) As Boolean
            If Not mQuyen_xoa Then
                Thongbao("Bạn không có quyền xóa dữ liệu trong chức năng này")
                Return False
            End If
            Dim drv As DataRowView = Dong_hien_tai
            If drv Is Nothing Then
                Thongbao("Bạn chưa chọn dòng cần xóa")
                Return False
            End If
            Dim ct As DMCot = Cot.Find(Function(k) String.Compare(k.Ten_truong, Truong_ten, True) = 0)
            ' The row's name as the list shows it, for use in messages. When the name column is
            ' not in Cot, the raw value is used.
            Dim ten As String = If(ct Is Nothing, drv(Truong_ten).ToString, Van_ban(ct, drv(Truong_ten)))
            Dim id As Object = drv(Truong_khoa)
            ' Referring tables are checked before the user is asked to confirm.
            Dim bang_dung As String = Dang_su_dung(id)
            If bang_dung <> "" Then
                Thongbao("Không xóa được '" & ten & "' vì đang được sử dụng (bảng " & bang_dung & ")", MsgBoxStyle.Exclamation)
                Return False
            End If
            ' Anything other than Yes cancels the delete.
            If Hoi AndAlso Thongbao("Bạn có chắc chắn muốn xóa '" & ten & "' không?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) <> MsgBoxResult.Yes Then Return False
            Try
                ' The database may still refuse the delete. That failure is caught below and shown
                ' as "in use".
                UDB.ExecuteSQL("DELETE FROM " & Ten_bang & " WHERE " & Truong_khoa & " = @ID", "@ID", id)
                ' Reloads with no key to select, so the grid ends on whatever row binding makes
                ' current.
                Load_danh_sach()
                Trang_thai(False)
                Return True
            Catch ex As Exception
                Thongbao("Không xóa được '" & ten & "': dữ liệu đang được sử dụng" & vbCrLf & ex.Message)
                Return False
            End Try
        End Function

        Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdAdd.Click
            Try
                Them()
            Catch ex As Exception
                Thongbao(ex.Message)
            End Try
        End Sub

        Private Sub cmdEdit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdEdit.Click
            Try
                Sua()
            Catch ex As Exception
                Thongbao(ex.Message)
            End Try
        End Sub

        Private Sub cmdDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdDelete.Click
            Xoa()
        End Sub

        Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSave.Click
            ' Luu catches its own errors, so this handler needs no Try.
            Luu()
        End Sub

        Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
            Huy()
        End Sub

        Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdClose.Click
            Me.Close()
        End Sub

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            ' Escape cancels only while editing. KeyPreview lets the form see the key before the
            ' focused box does.
            If e.KeyCode = Keys.Escape AndAlso mDang_sua Then
                Huy()
                e.Handled = True
            End If
            MyBase.OnKeyDown(e)
        End Sub
#End Region
    End Class
End Namespace

Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports GarviLin.UniLibrary.ModulCheDoBaoCao
Imports GarviLin.Client

''' <summary>
''' Holds the program-wide selection state and the WinForms helpers that fill combos, style grids
''' and handle Enter, Delete and number keys.
''' </summary>
Public Module mdlCommon
    Public gNam_hoc As String = ""
    Public gHoc_ky As Integer
    Public gTruong_he_thong As Boolean = True '0 la truong khong chuyen nhanh, 1 la truong chuyen nhanh
    Public gNganh_xet_tot_nghiep As Integer = 1 'Nganh xet tot nghiep cua truong
    Public Const gUserName As String = "AppAdmin"
    Public Const gPassWord As String = "YOUR_PASSWORD"
    ''' <summary>
    ''' These IDs are shared by every form and are 0 until some code sets them.
    ''' </summary>
    Public gID_he, gID_khoa, gKhoa_hoc As Integer
    Public gID_chuyen_nganh, gID_nganh As Integer
    Public Const gID_ph As Byte = 3
    Public gID_lop As Integer = 0
    Public gFunctionID As Integer = 0
    ''' <summary>
    ''' An alpha of 100 out of 255 makes both background colours partly transparent.
    ''' </summary>
    Public gBgColor1 As Color = Color.FromArgb(100, 0, 102, 204)
    Public gBgColor2 As Color = Color.FromArgb(100, 153, 204, 255)
    ''' <summary>
    ''' One comma-separated string of 23 codes, usable as text or split on commas.
    ''' </summary>
    Public Const gFieldGroup_List As [String] = "201,210,302,303,304,305,306,307,308,309,310,311,312,313,314,315,316,317,318,319,320,321,322"
    ''' <summary>
    ''' A single client instance that is created with the module's other fields and shared by the
    ''' whole program.
    ''' </summary>
    Public clsClient As New EvreNiaClient
    
    ''' <summary>
    ''' Pairs a value with a display text so that a list of them can bind to a ComboBox through the
    ''' GetValue and GetText property names; binding needs properties, not fields.
    ''' </summary>
    Public Structure cboData
        Private Display_member As Object
        Private Value_member As Object
        ''' <summary>
        ''' The value comes first and the text second, the reverse of the order in which the fields
        ''' are declared.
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
    Public EncodeVNI() As String
    ''' <summary>
    ''' AutoGenerateColumns is False, so the caller must add the grid's columns itself; otherwise
    ''' binding a source shows no columns.
    ''' </summary>
    Public Sub SetUpDataGridView(ByVal myDataGridView As DataGridView)
        With myDataGridView
            .AutoGenerateColumns = False
            .ColumnHeadersDefaultCellStyle.BackColor = Color.PowderBlue
            .RowHeadersDefaultCellStyle.BackColor = Color.PowderBlue
            .ColumnHeadersDefaultCellStyle.ForeColor = Color.Brown
            .ColumnHeadersDefaultCellStyle.Font = New Font("Times New Roman", 10, FontStyle.Regular)
            ' A cell enters edit mode as soon as it gets focus, with no extra key or click.
            .EditMode = DataGridViewEditMode.EditOnEnter
            .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
            .RowHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
            .CellBorderStyle = DataGridViewCellBorderStyle.Single
            .Font = New Font("Times New Roman", 10, FontStyle.Regular)
            .GridColor = Color.SandyBrown
            ' Only one row can be selected at a time, and only by its header; clicking a cell
            ' selects just that cell.
            .SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
            .MultiSelect = False
        End With
    End Sub
    ''' <summary>
    ''' Binds a table with its first column as the value and its second as the display text; a
    ''' single-column table uses that column for both, and a table with no columns raises an error
    ''' that is shown in a message box.
    ''' </summary>
    Public Sub FillCombo(ByVal ComboboxName As ComboBox, ByVal dt As DataTable)
        Try
            ' The data source is cleared first because Items.Clear throws while the combo is
            ' bound.
            ComboboxName.DataSource = Nothing
            ComboboxName.Items.Clear()
            If dt.Columns.Count > 1 Then
                ' The members are set before DataSource so that binding uses them at once.
                ComboboxName.ValueMember = dt.Columns.Item(0).ColumnName.ToString
                ComboboxName.DisplayMember = dt.Columns.Item(1).ColumnName.ToString
            Else
                ComboboxName.ValueMember = dt.Columns.Item(0).ColumnName.ToString
                ComboboxName.DisplayMember = dt.Columns.Item(0).ColumnName.ToString
            End If
            ComboboxName.DataSource = dt
            ' Binding selects the first row, so -1 resets the combo to show no choice.
            ComboboxName.SelectedIndex = -1
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Works like the DataTable overload, but errors are thrown back to the caller instead of
    ''' shown, so the caller must catch them.
    ''' </summary>
    Public Sub FillCombo(ByVal ComboboxName As ComboBox, ByVal dv As DataView)
        Try
            ComboboxName.DataSource = Nothing
            ComboboxName.Items.Clear()
            If dv.Table.Columns.Count > 1 Then
                ComboboxName.ValueMember = dv.Table.Columns.Item(0).ColumnName.ToString
                ComboboxName.DisplayMember = dv.Table.Columns.Item(1).ColumnName.ToString
            Else
                ComboboxName.ValueMember = dv.Table.Columns.Item(0).ColumnName.ToString
                ComboboxName.DisplayMember = dv.Table.Columns.Item(0).ColumnName.ToString
            End If
            ComboboxName.DataSource = dv
            ComboboxName.SelectedIndex = -1
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Binds any source whose value and display members the caller names.
    ''' </summary>
    Public Sub FillCombo(ByVal ComboboxName As ComboBox, ByVal dt As Object, ByVal ValueMemberField As String, ByVal DisplayMemberField As [String])
        Try
            ComboboxName.DataSource = Nothing
            ComboboxName.Items.Clear()
            ComboboxName.ValueMember = ValueMemberField
            ComboboxName.DisplayMember = DisplayMemberField
            ComboboxName.DataSource = dt
            ComboboxName.SelectedIndex = -1
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Same steps for a source typed View.
    ''' </summary>
    Public Sub FillCombo(ByVal ComboboxName As ComboBox, ByVal dv As View, ByVal ValueMemberField As String, ByVal DisplayMemberField As [String])
        Try
            ComboboxName.DataSource = Nothing
            ComboboxName.Items.Clear()
            ComboboxName.ValueMember = ValueMemberField
            ComboboxName.DisplayMember = DisplayMemberField
            ComboboxName.DataSource = dv
            ComboboxName.SelectedIndex = -1
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Fills the combo with two choices, value 1 shown as "01" and value 2 shown as "02", and
    ''' selects value 1.
    ''' </summary>
    Public Sub Add_KiemTra(ByVal ComboBoxName As ComboBox)
        Dim ChoiceList As New ArrayList
        Try
            ComboBoxName.DataSource = Nothing
            ComboBoxName.Items.Clear()
            For i As Integer = 1 To 2
                ChoiceList.Add(New cboData(i, "0" & i))
            Next
            With ComboBoxName
                .DataSource = ChoiceList
                ' These strings must match the cboData property names; if those properties are
                ' renamed, the binding no longer finds them.
                .DisplayMember = "GetText"
                .ValueMember = "GetValue"
                .SelectedValue = 1
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' The data adapter opens and closes the connection itself when it is closed; on failure the
    ''' error is shown with the SQL text as the title and Nothing is returned, so callers must check
    ''' for it.
    ''' </summary>
    Public Function LoadODBCData(strSQL As String, ByVal Cnn As OdbcConnection) As DataSet
        Try
            Dim da As New OdbcDataAdapter(strSQL, Cnn)
            Dim ds As New DataSet
            da.Fill(ds)
            Return ds
        Catch ex As Exception
            MsgBox(ex.Message, , strSQL)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Walks the controls late-bound and sends TAB when a text box, combo, check box, radio button
    ''' or date picker has focus, so pressing Enter moves on to the next field.
    ''' </summary>
    Public Sub HandleNextTAB(ByVal Obj As Object)
        Try
            Dim Item As Object
            For Each Item In Obj.Controls
                If TypeOf Item Is System.Windows.Forms.TextBox And Item.Focused Then
                    ' Multiline text boxes are skipped so that Enter can still start a new line in
                    ' them.
                    If Not Item.Multiline Then
                        SendKeys.Send("{TAB}")
                    End If
                ElseIf TypeOf Item Is ComboBox And Item.Focused Then
                    SendKeys.Send("{TAB}")
                ElseIf TypeOf Item Is CheckBox And Item.Focused Then
                    SendKeys.Send("{TAB}")
                ElseIf TypeOf Item Is RadioButton And Item.Focused Then
                    SendKeys.Send("{TAB}")
                ElseIf TypeOf Item Is System.Windows.Forms.DateTimePicker And Item.Focused Then
                    SendKeys.Send("{TAB}")
                ElseIf TypeOf Item Is System.Windows.Forms.Panel Then
                    HandleNextTAB(Item)
                ElseIf TypeOf Item Is TabControl Then
                    ' Only the selected tab page is searched, because focus can only be there; a
                    ' TabControl with no selected page throws, and the error is shown in a message
                    ' box.
                    HandleNextTAB(Item.TabPages(Item.SelectedIndex))
                ElseIf TypeOf Item Is GroupBox Then
                    HandleNextTAB(Item)
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Uses the same walk as HandleNextTAB to clear the selection of a focused DropDownList combo,
    ''' which cannot be cleared by typing.
    ''' </summary>
    Public Sub HandleCombo_Delkey(ByVal Obj As Object)
        Try
            Dim Item As Object
            For Each Item In Obj.Controls
                If TypeOf Item Is ComboBox And (Item.Focused) Then
                    If Item.DropDownStyle = ComboBoxStyle.DropDownList Then
                        Item.SelectedIndex = -1
                        Item.SelectedIndex = -1
                    End If
                ElseIf TypeOf Item Is System.Windows.Forms.Panel Then
                    HandleCombo_Delkey(Item)
                ElseIf TypeOf Item Is TabControl Then
                    HandleCombo_Delkey(Item.TabPages(Item.SelectedIndex))
                ElseIf TypeOf Item Is GroupBox Then
                    HandleCombo_Delkey(Item)
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Returns True when the key should be rejected, for use as KeyPress e.Handled: Backspace,
    ''' digits and any character in Str pass; for example, "a"c gives True and "."c with Str "."
    ''' gives False.
    ''' </summary>
    Public Function HandleNumberKey(eKeyChar As Char, Optional ByVal Str As String = "") As Boolean
        Try
            HandleNumberKey = False
            If Asc(eKeyChar) = 8 Then Return False
            If Str <> "" Then
                If InStr(Str, eKeyChar) > 0 Then Return False
            End If
            If Asc(eKeyChar) < 48 Or Asc(eKeyChar) > 57 Then
                Return True
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' An empty message, the default, removes the error icon from Obj; BlinkStyle is set on the
    ''' whole provider, not just on Obj.
    ''' </summary>
    Public Sub SetErrPro(ByVal Obj As Object, ByVal ErrPro As ErrorProvider, Optional ByVal strMessage As String = "", Optional ByVal Align As System.Windows.Forms.ErrorIconAlignment = Windows.Forms.ErrorIconAlignment.MiddleLeft)
        ErrPro.SetIconAlignment(Obj, Align)
        ErrPro.BlinkStyle = Windows.Forms.ErrorBlinkStyle.NeverBlink
        ErrPro.SetError(Obj, strMessage)
    End Sub

End Module

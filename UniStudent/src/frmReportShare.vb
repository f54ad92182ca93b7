Imports System.Xml
Imports GarviLin.BLL.Business

''' <summary>
''' The shared report library opened from frmReportImport: every stored layout (ReportView_BLL).
''' With mInsert = True the chosen layout is copied under the report name typed in the box, so the
''' report that had no layout prints with it; otherwise the chosen layout is previewed with the
''' data and titles given.
''' </summary>
Public Class frmReportShare
    ''' <summary>
    ''' Set by the caller before ShowDialog; it picks the button caption in Load_data and the branch
    ''' in Save_data.
    ''' </summary>
    Public mInsert As Boolean = False
    Private mTen_bao_cao As String = ""
    ''' <summary>
    ''' The data and the four titles are used only when a layout is previewed.
    ''' </summary>
    Private mdtData As DataTable
    Private mTieu_de1, mTieu_de2, mTieu_de3, mTieu_de4 As String

    ''' <summary>
    ''' The arguments are stored before the base ShowDialog because the Load event runs inside that
    ''' call.
    ''' </summary>
    Public Overloads Function ShowDialog(ByVal Ten_bao_cao As String, ByVal dtData As DataTable, ByVal Tieu_de1 As String, ByVal Tieu_de2 As String, ByVal Tieu_de3 As String, ByVal Tieu_de4 As String) As DialogResult
        mTen_bao_cao = Ten_bao_cao
        mdtData = dtData
        mTieu_de1 = Tieu_de1 : mTieu_de2 = Tieu_de2 : mTieu_de3 = Tieu_de3 : mTieu_de4 = Tieu_de4
        txtTen_bao_cao.Text = Ten_bao_cao
        Return MyBase.ShowDialog()
    End Function

    Private Sub frmReportShare_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Load_data()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub Load_data()
        ' When not inserting, the button previews instead of saving.
        If Not mInsert Then cmdSave.Text = "Xem"
        SetUpDataGridView(grdViewBaoCao)
        grdViewBaoCao.ReadOnly = True
        grdViewBaoCao.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        grdViewBaoCao.MultiSelect = False
        ' Columns are added only once; their DataPropertyName values bind to the ReportName and
        ' ModifyDate columns of the table Load_ReportView returns.
        If grdViewBaoCao.Columns.Count = 0 Then
            grdViewBaoCao.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "ReportName", .DataPropertyName = "ReportName", .HeaderText = "Tên báo cáo", .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill})
            Dim colNgay As New DataGridViewTextBoxColumn With {.Name = "ModifyDate", .DataPropertyName = "ModifyDate", .HeaderText = "Ngày cập nhật", .Width = 140}
            colNgay.DefaultCellStyle.Format = "dd/MM/yyyy HH:mm"
            grdViewBaoCao.Columns.Add(colNgay)
        End If
        Dim rpReportView As New ReportView_BLL
        grdViewBaoCao.DataSource = rpReportView.Load_ReportView().DefaultView
    End Sub

    Private Sub Save_data()
        If grdViewBaoCao.CurrentRow Is Nothing Then
            Thongbao("Bạn hãy chọn một báo cáo trong thư viện !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        End If
        Dim Ten_mau As String = grdViewBaoCao.CurrentRow.Cells("ReportName").Value.ToString
        Dim rpReportView As New ReportView_BLL
        If Not mInsert Then
            ' Preview opens the viewer on the chosen layout with the given data and titles, and
            ' this form stays open for another choice.
            Dim frm As New frmReportView
            frm.ShowDialog(Ten_mau, mdtData, mTieu_de1, mTieu_de2, mTieu_de3, mTieu_de4)
            Exit Sub
        End If
        Dim Ten_bao_cao As String = txtTen_bao_cao.Text.Trim
        If Ten_bao_cao = "" Then
            Thongbao("Bạn hãy nhập tên báo cáo cần bổ sung !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            txtTen_bao_cao.Focus()
            Exit Sub
        End If
        ' The copy is the chosen report alone, renamed, so that C1Report.Load finds it by the new name.
        Dim doc As New XmlDocument
        doc.XmlResolver = Nothing
        ' The stored text may hold several Report elements; the loop keeps the one whose Name
        ' matches the chosen name ignoring case, and when several match, the last one wins.
        doc.LoadXml(rpReportView.LoadReportNote(Ten_mau))
        Dim elMau As XmlElement = Nothing
        For Each node As XmlNode In doc.SelectNodes("//Report")
            Dim el As XmlElement = TryCast(node, XmlElement)
            If el IsNot Nothing AndAlso String.Equals(el.GetAttribute("Name"), Ten_mau, StringComparison.OrdinalIgnoreCase) Then elMau = el
        Next
        If elMau Is Nothing Then
            Thongbao("Mẫu " & Ten_mau & " không có báo cáo cùng tên, bạn hãy chọn mẫu khác !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        End If
        Dim docMoi As New XmlDocument
        Dim root As XmlElement = docMoi.CreateElement("Reports")
        docMoi.AppendChild(root)
        ' ImportNode makes a deep copy that belongs to the new document, so renaming it leaves the
        ' parsed original untouched.
        Dim elMoi As XmlElement = CType(docMoi.ImportNode(elMau, True), XmlElement)
        elMoi.SetAttribute("Name", Ten_bao_cao)
        root.AppendChild(elMoi)
        rpReportView.ImportReportNote(Ten_bao_cao, docMoi.OuterXml)
        Thongbao("Đã cập nhật báo cáo thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        ' OK tells the caller a layout was stored under the typed name.
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            Save_data()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class

''' <summary>
''' Progress window of the Excel export: the upper bar follows the rows (Master), the lower one
''' the columns of the current row (Slave). Show(i, j, text) opens it on the first call.
''' </summary>
Public Class frmTrangThai

    Public Property Master_Max() As Integer
        Get
            Return prbMaster.Maximum
        End Get
        Set(ByVal value As Integer)
            prbMaster.Maximum = Math.Max(value, 1)
        End Set
    End Property

    Public Property Slave_Max() As Integer
        Get
            Return prbSlave.Maximum
        End Get
        Set(ByVal value As Integer)
            prbSlave.Maximum = Math.Max(value, 1)
        End Set
    End Property

    Public Overloads Sub Show(ByVal Master As Integer, ByVal Slave As Integer, ByVal Noi_dung As String)
        If Not Me.Visible Then MyBase.Show()
        If lblTrangThai.Text <> Noi_dung Then lblTrangThai.Text = Noi_dung
        Dim bMaster As Boolean = (prbMaster.Value <> Math.Min(Math.Max(Master, 0), prbMaster.Maximum))
        prbMaster.Value = Math.Min(Math.Max(Master, 0), prbMaster.Maximum)
        prbSlave.Value = Math.Min(Math.Max(Slave, 0), prbSlave.Maximum)
        ' Repainting on each new row only keeps the export fast.
        If bMaster Then Me.Refresh()
    End Sub
End Class

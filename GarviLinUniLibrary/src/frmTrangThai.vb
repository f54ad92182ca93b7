''' <summary>The progress of a long export: rows (Master) and columns (Slave) done so far.</summary>
Public Class frmTrangThai
    Inherits Form
    ''' <summary>
    ''' Both bars are built in field initialisers, so they exist before the constructor places them
    ''' on the form.
    ''' </summary>
    Private ReadOnly prbMaster As New ProgressBar With {.Location = New Point(12, 12), .Size = New Size(360, 20)}
    Private ReadOnly prbSlave As New ProgressBar With {.Location = New Point(12, 40), .Size = New Size(360, 20)}

    Public Sub New()
        FormBorderStyle = FormBorderStyle.FixedToolWindow
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(384, 72)
        Text = "Tiến trình thực hiện"
        Controls.Add(prbMaster)
        Controls.Add(prbSlave)
    End Sub

    Public Property Master_Max As Integer
        Get
            Return prbMaster.Maximum
        End Get
        Set(ByVal value As Integer)
            ' A maximum below 1 is raised to 1, so an export of zero rows still gets a valid bar;
            ' for example, 0 becomes 1.
            prbMaster.Maximum = Math.Max(value, 1)
        End Set
    End Property

    Public Property Slave_Max As Integer
        Get
            Return prbSlave.Maximum
        End Get
        Set(ByVal value As Integer)
            prbSlave.Maximum = Math.Max(value, 1)
        End Set
    End Property

    ''' <summary>Shows the window with row Master and column Slave done.</summary>
    Public Overloads Sub Show(ByVal Master As Integer, ByVal Slave As Integer, ByVal Tieu_de As String)
        Text = Tieu_de
        ' Values are clamped into 0..Maximum because a ProgressBar throws when Value falls outside
        ' that range; for example, Master 15 with Maximum 10 shows 10.
        prbMaster.Value = Math.Max(0, Math.Min(Master, prbMaster.Maximum))
        prbSlave.Value = Math.Max(0, Math.Min(Slave, prbSlave.Maximum))
        ' The window is opened only on the first call; later calls just move the bars.
        If Not Visible Then MyBase.Show()
        ' Lets the window repaint while the long loop runs on the UI thread.
        Application.DoEvents()
    End Sub
End Class

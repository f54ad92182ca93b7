''' <summary>
''' Answers the program's message boxes (mdlMsg.Thongbao) while a test drives a screen, and keeps
''' their texts. Other modal windows named in Close_forms are closed too.
''' </summary>
Public Class Messages
    Implements IDisposable
    Public ReadOnly Texts As New List(Of String)
    Public Answer As MsgBoxResult = MsgBoxResult.Ok
    Public ReadOnly Closed As New List(Of String)
    Public Close_forms As String() = {}
    Private ReadOnly mTimer As New Timer With {.Interval = 30}

    Public Sub New(ParamArray Close_forms As String())
        Me.Close_forms = Close_forms
        AddHandler mTimer.Tick, AddressOf Tick
        mTimer.Start()
    End Sub

    Private Sub Tick(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            Dim tb = TryCast(f, GarviLin.UniLibrary.mdlMsg.frmThongBao)
            If tb IsNot Nothing AndAlso tb.Visible Then
                Texts.Add(tb.Noi_dung)
                tb.Ket_qua = Answer
                tb.Close()
            ElseIf f.Visible AndAlso Close_forms.Contains(f.Name) Then
                Closed.Add(f.Name)
                f.Close()
            End If
        Next
    End Sub

    Public ReadOnly Property Last As String
        Get
            Return If(Texts.Count = 0, "", Texts(Texts.Count - 1))
        End Get
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
        mTimer.Stop()
        mTimer.Dispose()
    End Sub
End Class

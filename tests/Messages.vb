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
    Private Shared mDang_dung As Integer
    Private Shared mDu_phong As Timer

    Public Sub New(ParamArray Close_forms As String())
        Me.Close_forms = Close_forms
        mDang_dung += 1
        AddHandler mTimer.Tick, AddressOf Tick
        mTimer.Start()
    End Sub

    ''' <summary>
    ''' While no test catches them, boxes are answered anyway and written to the output, so that a box
    ''' a test did not expect fails that test instead of stopping the run.
    ''' </summary>
    Public Shared Sub Du_phong()
        If mDu_phong IsNot Nothing Then Return
        mDu_phong = New Timer With {.Interval = 200}
        AddHandler mDu_phong.Tick, Sub()
                                       If mDang_dung > 0 Then Return
                                       For Each tb In Application.OpenForms.OfType(Of GarviLin.UniLibrary.mdlMsg.frmThongBao).ToList()
                                           Console.WriteLine("Unexpected message: " & tb.Noi_dung)
                                           tb.Close()
                                       Next
                                   End Sub
        mDu_phong.Start()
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
        mDang_dung -= 1
        mTimer.Stop()
        mTimer.Dispose()
    End Sub
End Class

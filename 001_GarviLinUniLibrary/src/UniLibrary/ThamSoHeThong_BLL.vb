Namespace Global.GarviLin.UniLibrary.UniLibrary
    ''' <summary>
    ''' Tham số hệ thống như frmSendSMS gọi (UniLibrary.ThamSoHeThong_BLL): cùng lớp với
    ''' GarviLin.BLL.Business.ThamSoHeThong_BLL.
    ''' </summary>
    Public Class ThamSoHeThong_BLL
        Inherits Global.GarviLin.BLL.Business.ThamSoHeThong_BLL
    End Class
End Namespace

' Gives every frmTuyenSinhHoSoAdd instance one shared HoSoTuyenSinh record.
Imports GarviLin.BLL
Imports GarviLin.Entity
Partial Public Class frmTuyenSinhHoSoAdd
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Created once when the class initializes, not per form.
    ''' </summary>
    Public Shared _hosotuyensinh As Entity.HoSoTuyenSinh = New Entity.HoSoTuyenSinh
End Class

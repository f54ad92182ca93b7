Namespace Global.GarviLin.Entity.Constants
    ''' <summary>Kiểu báo cáo đang mở.</summary>
    Public Enum Report_Type
        Report = 0
        Excel = 1
    End Enum
End Namespace

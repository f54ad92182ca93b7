Namespace Global.GarviLin.MarkCore.Entity
    ''' <summary>Các quy chế đào tạo có cách tổng hợp điểm riêng (giá trị cột Quy_che).</summary>
    Public Enum enumQuyChe
        DACHE2 = 1
        QCHANHVU = 2
        THEOHOCTRINH = 3
    End Enum
End Namespace

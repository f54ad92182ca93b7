''' <summary>
''' Declares shared enumerations with explicit values for record edit actions, kinds of input
''' controls and the supported database types.
''' </summary>
Module mdlEnumNConst
    Public Enum LoaiSuKien
        Them = 0
        Sua = 1
        Xoa = 2
        Xoa_Tat_ca = 3
    End Enum
    Public Enum CtrlType
        None = 0

        TextBox = 1
        ComboBox = 2
        ListBox = 3
        CheckBox = 4
        RadioButton = 5
        DateTimePicker = 6

        LinkLabel = 7
    End Enum
    Public Enum DatabaseType
        SQLServer = 0
        Oralce9i = 1
    End Enum


End Module

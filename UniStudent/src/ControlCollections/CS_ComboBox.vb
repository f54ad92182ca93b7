' Declares CS_ComboBox, a ComboBox subclass that adds no members of its own.
Imports GarviLin.UniLibrary
Namespace ControlCollections
#Region "CS_ComboBox"
Public Class CS_ComboBox
    Inherits ComboBox
End Class
#End Region

End Namespace

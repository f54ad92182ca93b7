Imports GarviLin.Machine

''' <summary>Points the data layer at the test database that scripts/test.sh started.</summary>
Public Module Db
    Public Sub Connect()
        Messages.Du_phong()
        Dim ini As New GarviLin.UniLibrary.IniFile(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "EvreniaSetup.ini"))
        UDB.SetConnectionString("Data Source=" & ini.ReadValue("EVRENIA_SERVER", "ServerName") & ";Initial Catalog=unistudent;User Id=unistudent;Password=unistudent")
    End Sub
End Module

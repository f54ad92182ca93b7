Imports System.Security.Cryptography
Imports GarviLin.UniLibrary
Imports GarviLin.BLL.Business
Imports GarviLin.BLL.System
Imports GarviLin.Client.Extractor
Imports GarviLin.Client.Masters
Imports GarviLin.Client.Main
Imports GarviLin.Client.Reports
Imports GarviLin.Machine
Imports Newtonsoft.Json
Imports GarviLin.Entity.Entity
#Region "Business class"

#End Region

' Holds the form's per-instance fields, constructor and disposal; every field starts empty, zero
' or False until other code of the class sets it.
Imports GarviLin.BLL
Imports GarviLin.CellFormatFlexGrid_TimeSpan
Imports C1.Win.C1FlexGrid
Imports System.Net.Mail

Partial Public Class frmNhatKyDiemDanhLop
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

#Region "VARIANCE"
    Dim mID_lops_new As String = ""
    Dim mID_nhat_ky_diem_danh As Integer = 0
    Dim mID_cb As Integer = 0
    Dim mID_lop As Integer = 0
    Dim mID_mon As Integer = 0
    Dim mSi_so_lop As Integer = 0
    Dim mAdd As Boolean = False
    Dim mEdit As Boolean = False
    Private loader As Boolean = False
#End Region

    ''' <summary>
    ''' InitializeComponent creates the designer controls, so it must run before any control is
    ''' touched.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Designer components are released only when disposing is True, not during finalization.
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

End Class

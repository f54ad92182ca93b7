' Declares a Windows Forms form class with designer-style construction and disposal, WithEvents
' fields for seven grid text columns and three print menu items, and two private fields.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTuyenSinhHoSoXetDuyet
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The container is disposed only when disposing is True, meaning an explicit Dispose
            ' call rather than finalization, and only if it exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base form's cleanup still runs if disposing the container
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods with Handles clauses receive these columns' events.
    ''' </summary>
    Friend WithEvents DataGridViewTextBoxColumn28 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn29 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn30 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn31 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn32 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn33 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn34 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' The three print menu items are WithEvents, so Handles clauses can bind their Click events.
    ''' </summary>
    Friend WithEvents cmdPrint_QS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrint_DS1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrint_DS2 As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Dim at class level makes this field Private; it stays Nothing until assigned.
    ''' </summary>
    Dim mdtXetTuyenSinh As DataTable
    ''' <summary>
    ''' Private flag that starts as False.
    ''' </summary>
    Dim mIn_nhieu As Boolean = False

End Class

Imports System.Data.OleDb
Imports System.IO

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The disposing flag is False when the finalizer calls this, and other managed objects
        ' must not be touched then, so the component list is released only on an explicit Dispose.
        ' components stays Nothing if the designer never created it.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form must release its window handle and controls on both paths, so this call
        ' stays outside the If.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents AssignValidityToAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuggateway As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' These fields live at form level, so every handler and timer tick shares one connection,
    ''' command set and reader set. A method that overwrites one of them changes it for any other
    ''' method still using it.
    ''' </summary>
    Dim tcon1 As OleDbConnection
    Dim tcom As OleDbCommand
    Dim tcom1 As OleDbCommand
    Dim tcom2 As OleDbCommand
    ''' <summary>
    ''' Assigning a new reader to this field does not close the old one. The old reader must be
    ''' closed first, or its connection stays busy with it.
    ''' </summary>
    Dim tdr As OleDbDataReader
    Dim tdr1 As OleDbDataReader
    Dim tdr2 As OleDbDataReader
    Dim d As StreamReader
    Dim lhWndP As IntPtr 'hwnd of listview
    Dim hWnd1 As IntPtr 'hwnd of child item of list view
    ''' <summary>
    ''' Visual Basic names ignore case, so inside this class this field hides the Len function. A
    ''' call written as Len(x) here does not reach the string function.
    ''' </summary>
    Dim len As Integer
    ''' <summary>
    ''' Nothing until a method sizes or assigns it.
    ''' </summary>
    Dim chldwnds() As IntPtr  'array of ListView item hwnd
    Dim cnt1 As Integer
    Dim cnt2 As Integer
    ''' <summary>
    ''' Every method of the form shares this counter. If a loop on i calls another method that also
    ''' loops on i, the outer loop's position changes.
    ''' </summary>
    Dim i As Integer
    Dim error_mes As String
    Dim flag As Boolean
    Dim data_table As New DataTable
    Dim tda As OleDbDataAdapter

End Class

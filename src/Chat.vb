' Holds the designer-declared parts of the Chat form: ribbon, tool strip and button controls, two
' Windows Forms timers, a browser control, plain state fields, inline-style HTML fragments and ten
' Thread fields.
Imports System.Data
Imports MySql.Data.MySqlClient
Imports System.Threading
Imports DevExpress.XtraTab
Imports Janus.Windows
Imports Janus.Windows.Ribbon


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Chat
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods handle these objects' events through Handles clauses, and Friend
    ''' makes each field reachable from any code in the same assembly.
    ''' </summary>
    Friend WithEvents SeparatorCommand6 As Janus.Windows.Ribbon.SeparatorCommand
    Friend WithEvents SeparatorCommand9 As Janus.Windows.Ribbon.SeparatorCommand
    Friend WithEvents SeparatorCommand10 As Janus.Windows.Ribbon.SeparatorCommand
    Friend WithEvents SeparatorCommand19 As Janus.Windows.Ribbon.SeparatorCommand
    Friend WithEvents btnViewDetails As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnFootPrint As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ShowConsoleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip5 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtSearchVisitor As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel7 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents btnLivecCall As DevExpress.XtraEditors.SimpleButton
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handler may touch controls
    ''' directly.
    ''' </summary>
    Friend WithEvents timer_loadingVL As System.Windows.Forms.Timer
    Friend WithEvents geoBrowser As mivaRix.exBrowser
    Friend WithEvents ProcessTimer As System.Windows.Forms.Timer
    Friend WithEvents ButtonCommand1 As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents BackstageTab1 As Janus.Windows.Ribbon.BackstageTab
    Friend WithEvents BackstageTabControl1 As Janus.Windows.Ribbon.BackstageTabControl
    Friend WithEvents ButtonCommand4 As Janus.Windows.Ribbon.ButtonCommand


    Dim dataUP As String
    Dim dataRF As String

    ''' <summary>
    ''' Both row indexes start at 0 until code assigns them.
    ''' </summary>
    Dim currentRowVisitor As Integer
    Dim currentRowOperator As Integer

    Dim regKey As Microsoft.Win32.RegistryKey


    ''' <summary>
    ''' Each style constant is one complete CSS declaration ending in a semicolon, so several can be
    ''' joined into a single style attribute; for example, style1 &amp; style2 gives an 18px line
    ''' height with a blue bottom border.
    ''' </summary>
    Private Const STR_Br As String = "<br>"
    Private Const style1 As String = "line-height: 18px;"
    Private Const style2 As String = "border-bottom: 1px solid Blue;"
    Private Const style3 As String = "border-bottom: 1px solid Red;"
    Private Const style4 As String = "margin-bottom: 5px;"

    ''' <summary>
    ''' Each field stays Nothing until assigned, and a Thread can be started only once, so repeating
    ''' a job needs a new Thread object.
    ''' </summary>
    Dim _worker_get_chat As Thread
    Dim _worker_update_op_time As Thread
    Dim _worker_visitor_request As Thread
    Dim _worker_transfer_chat As Thread
    Dim _worker_refuse_chat As Thread
    Dim _worker_internet_status As Thread
    Dim _worker_logout As Thread
    Dim _worker_exit_application As Thread
    Dim _worker_application_ideal As Thread
    Dim _worker_set_process As Thread

End Class

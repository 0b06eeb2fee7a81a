' Main operator console form. chat_Load sets the visual style, the tray icon and spell checking.
' Chat_Shown then restores layout settings, empties the local cache tables, sets the operator
' status, reloads the archive and offline grids and starts the loading timers. Ribbon colour
' choices are written to settings and read back by formVisulStyle on the next start. Closing and
' minimizing go through the shared close mode in common.closeMyApplication, which decides between
' hiding to the tray, logging the operator out and exiting. Seven MySQL connections, each paired
' with a connected flag, are held as fields for the loading code.
Imports Janus.Windows.Ribbon
Imports Janus.Windows.GridEX
Imports Janus.Windows.UI.Dock
Imports Janus.Windows.Common
Imports System.Security.Cryptography
Imports System.Net.Mail
Imports Ionic.Zip
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraTab
Imports DevExpress.XtraEditors
Imports System.Threading
Imports System.ComponentModel
Imports System.Web

Partial Public Class Chat
    Inherits System.Windows.Forms.Form

    'popups
    Dim WithEvents newRequestWindow As newRequest
    Dim WithEvents notificationAlertWindow As notificationAlert
    Dim WithEvents offlineMessageAlertWindow As offlineMessageAlert
    Dim WithEvents newVisitorAlertWindow As newVisitorAlert
    Private WithEvents Tray As System.Windows.Forms.NotifyIcon
    Friend inviteME As String = ""
    Dim chatuser_i As String = ""
    Dim chatuserIP_i As String = ""
    Dim chatuserEmail_i As String = ""
    Dim chatuserHost_i As String = ""
    ''' <summary>
    ''' Created empty with the form; createChatTab configures it and places it in split1. It is
    ''' Friend so other code in the program can reach the open chat pages.
    ''' </summary>
    Friend chattab As New XtraTabControl
    Dim ds_op As New DataSet
    Dim ds_op_get_chat As New DataSet
    Dim ds_vl As New DataSet
    Dim ds_vl_request As New DataSet
    Dim ds_dp As New DataSet
    Dim ds_OM As New DataSet

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Dim iStatus As Boolean = False
    Dim clickedMe As Boolean = False
    ''' <summary>
    ''' Field initializers run when the form is constructed, before InitializeComponent, so this
    ''' reads the saved font family at that moment.
    ''' </summary>
    Dim familystyle As String = My.Settings.fontfamilylist
    Dim fontsize As Integer = 10
    Dim fontstyle As System.Drawing.FontStyle = System.Drawing.FontStyle.Regular
    Dim boldstyle As Boolean = False
    Dim underlinestyle As Boolean = False
    Dim r2h As New RTFtoHTML
    Dim current_snid As String = ""
    Dim visitor_alert As Integer = -1
    Dim alertlist As New List(Of String())
    ''' <summary>
    ''' Each connection is only constructed here with the server connection string; none is opened
    ''' in this file.
    ''' </summary>
    Dim connect_op As New MySqlConnection(common.connString_Server)
    Dim connect_op_upd As New MySqlConnection(common.connString_Server)
    Dim connect_op_chat As New MySqlConnection(common.connString_Server)
    Dim connect_vl As New MySqlConnection(common.connString_Server)
    Dim connect_vl_request As New MySqlConnection(common.connString_Server)
    Dim connect_dp As New MySqlConnection(common.connString_Server)
    Dim connect_om As New MySqlConnection(common.connString_Server)
    Dim isconnected_op As Boolean = False
    Dim isconnected_op_upd As Boolean = False
    Dim isconnected_op_chat As Boolean = False
    Dim isconnected_vl As Boolean = False
    Dim isconnected_vl_request As Boolean = False
    Dim isconnected_dp As Boolean = False
    Dim isconnected_om As Boolean = False
    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        ' Register the form
        MyBase.OnLoad(e)
        ' MyBase.OnLoad raises Load, so chat_Load and formVisulStyle have already built the
        ' "Default" scheme when the form is registered with the style manager.
        VSManager.AddControl(Me, True)
    End Sub
    Protected Overrides Sub OnClosed(ByVal e As EventArgs)
        MyBase.OnClosed(e)

    End Sub
    Private Sub Chat_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Kept in common so shared code can tell whether the console is the foreground window;
        ' Chat_Deactivate clears it again.
        common.IsActivated = True
    End Sub
#Region "Leaving Window"
    Private Sub Chat_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        common.IsActivated = False

    End Sub
#End Region
#Region "Chat Form Load"
    Private Sub chat_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        formVisulStyle()
        Me.Text = common.softname
        split2.SplitterDistance = 780
        ' The login form is only hidden, not closed, once the console has loaded.
        Login.Hide()
        Tray = New NotifyIcon
        Tray.Icon = CType(My.Resources.ResourceManager.GetObject("taskbar_favicon"), Icon)
        Tray.Text = "Operator Profile """ & common.oName & """"
        Tray.ContextMenuStrip = traymenu
        Tray.Visible = True
        ' Both tray handlers are attached here by hand because Tray is created in code, not by the
        ' designer.
        AddHandler Tray.MouseDown, AddressOf Tray_MouseDown
        AddHandler Tray.MouseDoubleClick, AddressOf Tray_MouseDoubleClick
        AddHandler SpellCheckTextBoxExtension.SpellCheckTextBoxAdded, AddressOf SpellCheckTextBoxAdded
        AddHandler SpellCheckTextBoxExtension.SpellCheckTextBoxRemoved, AddressOf SpellCheckTextBoxRemoved
        SpellCheckTextBox.LoadDefaultDictionary(My.Settings.default_dictionary)
        ' The default dictionary is loaded before spell checking is enabled on the message box
        ' rtb.
        SpellCheckFormExtension.EnableSpellCheck(Me.rtb, Nothing)
    End Sub
#End Region
#Region "Form Load Complete"
    Private Sub Chat_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        ' The empty Catch swallows any failure from checkTabLocation through ListAllEvents,
        ' skipping the remaining steps of this block. The date fields, drawWorkstation and the
        ' chat tab below still run.
        Try
            common.checkTabLocation(My.Settings.HLocation)
            common.updateChatGUI(0)
            common.CreateVisualStyleColors()
            common.selectVisualStyle()
            addtoGroup()
            setPanelVisibility()
            common.checkLogsSettings(My.Settings.Logs)
            ListAllEvents()
        Catch ex As Exception
        End Try


        ' All three date boxes start at the same short-format system date.
        mydate1.Text = common.system_date("short", "")
        mydate2.Text = common.system_date("short", "")
        mydate3.Text = common.system_date("short", "")
        drawWorkstation()
        createChatTab()
        loadCustomSettings()
        startPanel.Focus()
    End Sub
    Public Sub formVisulStyle()
        'Style
        VSManager.DefaultColorScheme = ""
        VSManager.ColorSchemes.Clear()
        Dim cs As JanusColorScheme = Nothing
        cs = New JanusColorScheme("Default")
        cs.VisualStyle = VisualStyle.Office2010
        cs.UseThemes = True
        cs.OfficeColorScheme = OfficeColorScheme.Default
        VisualStyleManager.DefaultOfficeColorScheme = OfficeColorScheme.Silver
        VSManager.ColorSchemes.Add(cs)
        VSManager.DefaultColorScheme = "Default"

        ' A saved custom colour takes priority over a saved Office scheme. For example,
        ' CustomColor set gives Custom with that colour; CustomColor empty and OfficeColor Black
        ' gives Black; both at their defaults leaves Silver from the line above.
        If My.Settings.CustomColor <> Color.Empty Then
            Janus.Windows.Common.VisualStyleManager.DefaultOfficeColorScheme = OfficeColorScheme.Custom
            Janus.Windows.Common.VisualStyleManager.DefaultOfficeCustomColor = My.Settings.CustomColor
        ElseIf My.Settings.OfficeColor <> OfficeColorScheme.Default Then
            Dim scheme As OfficeColorScheme = My.Settings.OfficeColor
            VisualStyleManager.DefaultOfficeColorScheme = scheme
            scheme = OfficeColorScheme.Default
        End If

        cs = Nothing
    End Sub

    Private Sub setPanelVisibility()
        ' Replays the click on the button that matches the saved panel location, so that button's
        ' own handler does the layout. A value matching none of the five strings clicks nothing.
        If My.Settings.panelLocation = "" Then btnNone.InvokeOnClick()
        If My.Settings.panelLocation = "Top" Then btnvsTop.InvokeOnClick()
        If My.Settings.panelLocation = "Right" Then btnvsRight.InvokeOnClick()
        If My.Settings.panelLocation = "Bottom" Then btnvsBottom.InvokeOnClick()
        If My.Settings.panelLocation = "Left" Then btnvsLeft.InvokeOnClick()
    End Sub
    Private Sub Ribbon1_CommandClick(ByVal sender As Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles Ribbon1.CommandClick
        ' Gallery commands whose key starts with "COLOR" carry their Color in Tag. It is stored as
        ' the custom colour, and OfficeColor goes back to Default so settings hold only one
        ' choice.
        If e.Command.Key.StartsWith("COLOR") Then
            VisualStyleManager.DefaultOfficeColorScheme = OfficeColorScheme.Custom
            Dim newColor As Color = CType(e.Command.Tag, Color)
            VisualStyleManager.DefaultOfficeCustomColor = newColor
            Dim c As Color = VisualStyleManager.DefaultOfficeCustomColor
            My.Settings.CustomColor = c
            My.Settings.OfficeColor = OfficeColorScheme.Default

            ' Every command in the colour gallery is unchecked after a custom colour is chosen.
            For Each cmd As ButtonCommand In rbngOfficeColors.Commands
                cmd.Checked = False
            Next
            ' Leaves before the Select so a colour key is never matched against the preset keys.
            Exit Sub
        End If
        Select Case e.Command.Key
            Case "rcmdBlack"
                VisualStyleManager.DefaultOfficeColorScheme = OfficeColorScheme.Black
                Dim scheme As OfficeColorScheme = VisualStyleManager.DefaultOfficeColorScheme
                ' The custom colour is cleared so the first branch of formVisulStyle cannot
                ' override this preset on the next start; Black, Blue and Silver all follow the
                ' same steps.
                My.Settings.CustomColor = Color.Empty
                My.Settings.OfficeColor = scheme
                common.UncheckCustomColors()
            Case "rcmdBlue"
                VisualStyleManager.DefaultOfficeColorScheme = OfficeColorScheme.Blue
                Dim scheme As OfficeColorScheme = VisualStyleManager.DefaultOfficeColorScheme
                My.Settings.CustomColor = Color.Empty
                My.Settings.OfficeColor = scheme
                common.UncheckCustomColors()
            Case "rcmdSilver"
                VisualStyleManager.DefaultOfficeColorScheme = OfficeColorScheme.Silver
                Dim scheme As OfficeColorScheme = VisualStyleManager.DefaultOfficeColorScheme
                My.Settings.CustomColor = Color.Empty
                My.Settings.OfficeColor = scheme
                common.UncheckCustomColors()
        End Select

    End Sub

#End Region
#Region "Add to Group"
    Private Sub addtoGroup()

        ' Groups are cleared first so repeated calls never stack a second status group. Visitors
        ' are grouped by status ascending, operators by status descending.
        VisitorsGrid.RootTable.Groups.Clear()
        Dim colStatus As GridEXColumn = VisitorsGrid.RootTable.Columns("status")
        Dim gridGroup As New GridEXGroup(colStatus, SortOrder.Ascending)
        VisitorsGrid.RootTable.Groups.Add(gridGroup)

        GridOperators.RootTable.Groups.Clear()
        colStatus = GridOperators.RootTable.Columns("status")
        gridGroup = New GridEXGroup(colStatus, SortOrder.Descending)
        GridOperators.RootTable.Groups.Add(gridGroup)

        gridGroup = Nothing
        colStatus = Nothing
    End Sub
#End Region
#Region "Form Close"
    Private Sub chat_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' With any of the three identity values empty, no operator is logged in and the close goes
        ' ahead unchanged.
        If common.m_id = "" Or common.mName = "" Or common.oName = "" Then
            e.Cancel = False
        Else
            If common.closeMyApplication = "close" Then
                ' In "close" mode the form is hidden to the tray when HideConsoleTrayClose is set.
                ' Otherwise the close is cancelled and logoutOperator("") is left to handle what
                ' follows.
                If My.Settings.HideConsoleTrayClose = True Then
                    e.Cancel = True

                    If My.Settings.HideConsoleTrayClose = True Then
                        Me.Hide()
                        If My.Settings.ShowVisitorCount = True Then
                            ' With ShowVisitorCount on, popOutChat is shown instead of the tray
                            ' balloon.
                            popOutChat()
                        Else
                            Tray.ShowBalloonTip(0, My.Application.Info.Title, "The application has been moved to tray", ToolTipIcon.Info)
                        End If
                    End If

                Else
                    e.Cancel = True
                    logoutOperator("")
                    ' The mode is reset so the next close starts from the final Else branch again.
                    common.closeMyApplication = ""
                End If

            ElseIf common.closeMyApplication = "exit" Then
                e.Cancel = True
                logoutOperator("")
                ' "exit" also cancels this close and logs out, but hides the tray icon as well.
                Tray.Visible = False
            ElseIf common.closeMyApplication = "force" Then
                ' Clearing the identity first means that when Application.Exit raises FormClosing
                ' again, the first branch lets the close through.
                common.m_id = ""
                common.mName = ""
                common.oName = ""

                e.Cancel = False
                Application.Exit()
            Else
                ' Setting "close" and calling Close again re-enters this handler, which then takes
                ' the "close" branch; once this handler has returned, as Mono disposes a form
                ' closed again from inside its FormClosing.
                e.Cancel = True
                common.closeMyApplication = "close"
                BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            End If

        End If


    End Sub
#End Region
#Region "Minimize"
    Private Sub Chat_Move(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Move

        ' Move also fires on minimize and restore, so it is used to track the window state and the
        ' grid positions.
        If WindowState = FormWindowState.Normal Then
            common.currentWindowState = FormWindowState.Normal
        End If
        If WindowState = FormWindowState.Maximized Then
            common.currentWindowState = FormWindowState.Maximized
        End If
        ' On return from minimized, popupChat is hidden and the saved row and scroll positions of
        ' both grids are restored, then reset to False.
        If WindowState <> FormWindowState.Minimized Then

            popupChat.Hide()

            common.move_row_in_grid(GridOperators, common.opRowLocation, common.opRowLocation_Scroll)
            common.move_row_in_grid(VisitorsGrid, common.vlRowLocation, common.vlRowLocation_Scroll)
            common.opRowLocation = False
            common.opRowLocation_Scroll = False
            common.vlRowLocation = False
            common.vlRowLocation_Scroll = False

        End If
        If WindowState = FormWindowState.Minimized Then


            ' The current row and scroll position of both grids are saved on minimize so they can
            ' be restored when the window comes back.
            common.opRowLocation = GridOperators.Row
            common.opRowLocation_Scroll = GridOperators.VerticalScrollPosition
            common.vlRowLocation = VisitorsGrid.Row
            common.vlRowLocation_Scroll = VisitorsGrid.VerticalScrollPosition
            ' Minimizing goes to the tray only when HideConsoleTrayMin is set, with the same
            ' popOutChat or balloon choice as closing.
            If My.Settings.HideConsoleTrayMin = True Then
                Me.Hide()
                Me.Visible = False

                If My.Settings.ShowVisitorCount = True Then
                    popOutChat()
                Else
                    Tray.ShowBalloonTip(0, My.Application.Info.Title, "The application has been moved to tray", ToolTipIcon.Info)
                End If
            End If
        End If
        ' Every move clears the close mode, so a later close with no mode set takes the final Else
        ' branch of chat_FormClosing.
        common.closeMyApplication = ""

    End Sub
#End Region
#Region "Draw Workstation"
    Public Sub drawWorkstation()
        common.updateGUI(common.oName)
        ' The login status is 2 when ShowAwayLogin is set and 1 otherwise.
        If My.Settings.ShowAwayLogin Then
            updateOPStatus(2)
        Else
            updateOPStatus(1)
        End If
        btnOnline.Enabled = True : btnAway.Enabled = True : btnOffline.Enabled = True

        ' Both grids are switched to unbound before ClearItems and the reload that fills them from
        ' the load methods.
        If GridArchive.BoundMode = BoundMode.Bound Then
            GridArchive.BoundMode = Janus.Windows.GridEX.BoundMode.UnBound
        End If
        GridArchive.ClearItems()
        loadMyArchive()

        If GridOffline.BoundMode = BoundMode.Bound Then
            GridOffline.BoundMode = Janus.Windows.GridEX.BoundMode.UnBound
        End If
        GridOffline.ClearItems()
        loadOfflineMesssages()

        ' The call button is hidden only when both video and audio chat are off.
        If common.videochat = False And common.audiochat = False Then
            btnLivecCall.Enabled = False
            btnLivecCall.Visible = False
        End If

        Try
            ' The local SQL Server Compact cache is emptied on each start: visitors, opchat and
            ' reports lose all rows. The toagent column is widened to nvarchar(250) every time,
            ' which repeats harmlessly.
            Using connDB As New SqlServerCe.SqlCeConnection(common.connString)
            connDB.Open()
            Dim cmd1 As New SqlServerCe.SqlCeCommand("delete from visitors", connDB)
            cmd1.ExecuteNonQuery()
            Dim cmd0 As New SqlServerCe.SqlCeCommand("delete from opchat", connDB)
            cmd0.ExecuteNonQuery()
            Dim cmd2 As New SqlServerCe.SqlCeCommand("ALTER TABLE visitors ALTER COLUMN [toagent] nvarchar(250)", connDB)
            cmd2.ExecuteNonQuery()
            Dim cmd3 As New SqlServerCe.SqlCeCommand("delete from reports", connDB)
            cmd3.ExecuteNonQuery()
            connDB.Close()
            End Using

            ' When m_id equals 1, column 5 of the visitors grid is made visible.
            If common.m_id = 1 Then
                VisitorsGrid.Tables(0).Columns(5).Visible = True
            End If

        Catch ex As Exception
            ' Any cache failure is logged under "drawWorkstation", and the timers below still
            ' start.
            common.WriteErrorMessage("", ex.Message, "drawWorkstation")
        End Try

        InternetStatusStart()
        ' The operator, department, visitor and offline-message timers start only after the cache
        ' is emptied and the grids are reset.
        timer_loadingOP.Enabled = True
        timer_loadingOP.Start()
        timer_loadingDP.Enabled = True
        timer_loadingDP.Start()
        timer_loadingVL.Enabled = True
        timer_loadingVL.Start()
        timer_offlineMsgBg.Enabled = True
        timer_offlineMsgBg.Start()
        GetOPChat()
        IdealApplication()
    End Sub
#End Region
#Region "Chat tab Creation"
    Private Sub createChatTab()
        ' The extra header button is the only custom button; chattabCustomHeaderButtonClick
        ' receives its clicks.
        Dim btnRemoveInactiveChat As New DevExpress.XtraTab.Buttons.CustomHeaderButton
        btnRemoveInactiveChat.Caption = "Remove Inactive Chat"
        btnRemoveInactiveChat.Image = My.Resources.remove_inactive_tabs
        With chattab
            .ClosePageButtonShowMode = ClosePageButtonShowMode.InAllTabPageHeaders
            .HeaderAutoFill = DevExpress.Utils.DefaultBoolean.False
            .HeaderOrientation = TabOrientation.Horizontal
            .LookAndFeel.SkinName = "Seven Classic"
            .LookAndFeel.UseDefaultLookAndFeel = False
            .TabPageWidth = 150
            .Dock = DockStyle.Fill
            .CustomHeaderButtons.Add(btnRemoveInactiveChat)
            .ShowToolTips = DevExpress.Utils.DefaultBoolean.False
        End With

        ' Runs once from Chat_Shown. A second call would add the control and all six handlers
        ' again.
        split1.Panel1.Controls.Add(chattab)
        AddHandler chattab.CloseButtonClick, AddressOf ChattabCloseButtonClick
        AddHandler chattab.CustomHeaderButtonClick, AddressOf chattabCustomHeaderButtonClick
        AddHandler chattab.KeyDown, AddressOf ChattabKeyDown
        AddHandler chattab.MouseDown, AddressOf chattabMouseDown
        AddHandler chattab.SelectedPageChanged, AddressOf chattabSelectedPageChanged
        AddHandler chattab.SelectedPageChanging, AddressOf ChattabSelectedPageChanging
    End Sub
#End Region
End Class

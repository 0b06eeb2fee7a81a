Imports System.Threading
Imports System.Reflection
Imports MySqlConnector
Imports System.Data.SqlServerCe
Imports DevExpress.XtraTab

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's windows on one thread with a message loop, as its own UI thread does, and
''' answers the message boxes it shows so that no test waits on a person.
''' </summary>
Public Module UI
    Private host As Form
    Private uiThread As Thread
    ''' <summary>Texts of the message boxes shown since the last ClearMessages, oldest first.</summary>
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>The button that the next message boxes are answered with.</summary>
    Public Answer As DialogResult = DialogResult.OK
    ''' <summary>How often the program's end (Application.Exit) has stopped the message loop.</summary>
    Public LoopsEnded As Integer

    Private Sub EnsureStarted()
        If uiThread IsNot Nothing AndAlso uiThread.IsAlive AndAlso host IsNot Nothing AndAlso Not host.IsDisposed Then Return
        ' The program finds its schema files and dictionaries beside its exe; under the test host
        ' that is this folder.
        mivaRix.common.appPath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c)
        Dim ready As New ManualResetEvent(False)
        uiThread = New Thread(Sub()
                                  host = New Form With {.ShowInTaskbar = False}
                                  ' Logging out closes every open window but Login and the console:
                                  ' this one stays, as the tests reach the program through it.
                                  AddHandler host.FormClosing, Sub(s, e) e.Cancel = True
                                  Dim handle = host.Handle
                                  Dim answerer As New System.Windows.Forms.Timer With {.Interval = 150}
                                  AddHandler answerer.Tick, AddressOf AnswerMessageBoxes
                                  answerer.Start()
                                  ready.Set()
                                  ' The program's end (Application.Exit) stops the message loop: the tests go on in a new one.
                                  Do
                                      Application.Run()
                                      LoopsEnded += 1
                                  Loop
                              End Sub)
        uiThread.SetApartmentState(ApartmentState.STA)
        uiThread.IsBackground = True
        uiThread.Start()
        ready.WaitOne()
    End Sub

    Private Sub AnswerMessageBoxes(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.GetType().Name <> "MessageBoxForm" Then Continue For
            Dim text = f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
            Dim answerWith = Answer
            SyncLock Messages
                Messages.Add(CStr(text?.GetValue(f)))
            End SyncLock
            f.BeginInvoke(Sub() f.DialogResult = answerWith)
        Next
    End Sub

    Public Sub ClearMessages()
        SyncLock Messages
            Messages.Clear()
        End SyncLock
    End Sub

    Public Function LastMessage() As String
        SyncLock Messages
            Return If(Messages.Count = 0, "", Messages(Messages.Count - 1))
        End SyncLock
    End Function

    ''' <summary>Runs the action on the UI thread and rethrows what it throws.</summary>
    Public Sub Run(action As Action)
        Eval(Function()
                 action()
                 Return True
             End Function)
    End Sub

    Public Function Eval(Of T)(f As Func(Of T)) As T
        EnsureStarted()
        Dim result As T
        Dim err As Exception = Nothing
        host.Invoke(Sub()
                        Try
                            result = f()
                        Catch ex As Exception
                            err = ex
                        End Try
                    End Sub)
        If err IsNot Nothing Then Throw New Exception(err.GetType().Name & ": " & err.Message, err)
        Return result
    End Function

    ''' <summary>Lets the UI thread work until the condition (read on that thread) holds.</summary>
    Public Function WaitFor(condition As Func(Of Boolean), Optional seconds As Integer = 30) As Boolean
        Dim until = Now.AddSeconds(seconds)
        Do
            If Eval(condition) Then Return True
            Thread.Sleep(100)
        Loop While Now < until
        Return False
    End Function

    ''' <summary>The program's default form instances (My.Forms) of the UI thread: use inside Run/Eval.</summary>
    Friend ReadOnly Property Forms As mivaRix.My.MyProject.MyForms
        Get
            Return mivaRix.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>Clicks as a person does; Mono's PerformClick does nothing while it finds the button not selectable.</summary>
    Public Sub Click(button As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(button, {EventArgs.Empty})
    End Sub

    Public Function OpenForm(Of T As Form)() As T
        Return Eval(Function() Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible))
    End Function

    ''' <summary>Whether the grid shows the text of each cell on screen, as dark pixels where it draws the cell.</summary>
    Public Function TextDrawn(grid As DataGridView) As Boolean
        Dim bmp As New Bitmap(grid.Width, grid.Height)
        grid.DrawToBitmap(bmp, New Rectangle(Point.Empty, grid.Size))
        Dim cells = grid.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).SelectMany(Function(r) r.Cells.Cast(Of DataGridViewCell)).
            Select(Function(c) grid.GetCellDisplayRectangle(c.ColumnIndex, c.RowIndex, False)).Where(Function(b) Not b.IsEmpty AndAlso New Rectangle(Point.Empty, grid.Size).Contains(b))
        Return grid.Rows.Count > 1 AndAlso cells.Any() AndAlso cells.All(
            Function(b) Enumerable.Range(b.Left, b.Width).Any(Function(x) Enumerable.Range(b.Top, b.Height).Any(Function(y) bmp.GetPixel(x, y).GetBrightness() < 0.5)))
    End Function

    Private Declare Function XOpenDisplay Lib "libX11.so.6" (name As IntPtr) As IntPtr
    Private Declare Function XGetGeometry Lib "libX11.so.6" (display As IntPtr, window As IntPtr, ByRef root As IntPtr, ByRef x As Integer, ByRef y As Integer, ByRef width As UInteger, ByRef height As UInteger, ByRef border As UInteger, ByRef depth As UInteger) As Integer
    Private display As IntPtr

    ''' <summary>The width of the control's window on the screen, which Mono can leave behind its Width.</summary>
    Public Function ScreenWidth(c As Control) As Integer
        If display = IntPtr.Zero Then display = XOpenDisplay(IntPtr.Zero)
        Dim root As IntPtr, x, y As Integer, width, height, border, depth As UInteger
        XGetGeometry(display, Eval(Function() c.Handle), root, x, y, width, height, border, depth)
        Return CInt(width)
    End Function
End Module

''' <summary>Finding the program's windows, grid rows, chat tabs and local rows.</summary>
Public Module Find
    ''' <summary>The visible window of that type (and that fits where), once it has opened.</summary>
    Public Function Opened(Of T As Form)(Optional where As Func(Of T, Boolean) = Nothing) As T
        Dim found As T = Nothing
        Assert.True(UI.WaitFor(Function()
                                   found = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible AndAlso (where Is Nothing OrElse where(f)))
                                   Return found IsNot Nothing
                               End Function, 20), GetType(T).Name & " did not open: " & UI.LastMessage())
        Return found
    End Function

    ''' <summary>The record row whose cell shows the value, or -1.</summary>
    Public Function RowOf(grid As Janus.Windows.GridEX.GridEX, column As String, value As String) As Integer
        Return UI.Eval(Function() Enumerable.Range(0, grid.RowCount).Where(Function(i) grid.GetRow(i).RowType = Janus.Windows.GridEX.RowType.Record AndAlso grid.GetRow(i).Cells(column).Text = value).DefaultIfEmpty(-1).First())
    End Function

    ''' <summary>The visitor's chat tab; an open one before one closed earlier.</summary>
    Public Function Page(console As mivaRix.Chat, sid As String) As XtraTabPage
        Return console.chattab.TabPages.Cast(Of XtraTabPage)().Where(Function(p) p.Name = sid).OrderBy(Function(p) p.Tooltip = "chatisclosed").FirstOrDefault()
    End Function

    Public Function ChatOf(console As mivaRix.Chat, sid As String) As mivaRix.CreateChat
        Dim p = Page(console, sid)
        Return If(p Is Nothing, Nothing, TryCast(p.Controls("chat" & sid), mivaRix.CreateChat))
    End Function

    ''' <summary>The operator's local database; the report tables are in the report database.</summary>
    Public Function LocalQuery(sql As String, ParamArray values() As Object) As DataTable
        Dim conn As New SqlCeConnection(If(sql.Contains("reports_"), "Data Source=" & mivaRix.common.op_path & "\Database\eprorpt.sdf", mivaRix.common.connString))
        conn.Open()
        Dim cmd As New SqlCeCommand(sql, conn)
        For i = 0 To values.Length - 1
            cmd.Parameters.AddWithValue("@p" & i, values(i))
        Next
        Dim ds As New DataSet
        Call New SqlCeDataAdapter(cmd).Fill(ds, "t")
        conn.Close()
        Return If(ds.Tables.Count > 0, ds.Tables(0), New DataTable)
    End Function
End Module

''' <summary>The seeded account of the stand-in server, and the console logged in through Login.</summary>
Public Module Session
    Public Const Account As String = "demo"
    Public Const OperatorLogin As String = "alice"
    Public Const Password As String = "alice123"

    ''' <summary>
    ''' Logs in through the Login window as a person would, once per run, and returns the
    ''' console that Login opens.
    ''' </summary>
    Public Function Console() As mivaRix.Chat
        ' Mono's player reads a sound's stream after My.Computer.Audio.Play has closed it, on a
        ' worker thread, which ends the test host: the tests run without sounds.
        With mivaRix.My.MySettings.Default
            .playSoundNtf1 = False : .playSoundNtf4 = False : .PlaySoundOut = False
            .playSoundInOps = False : .playSoundOutOps = False : .playSoundIn = False
        End With
        Dim open = UI.OpenForm(Of mivaRix.Chat)()
        If open IsNot Nothing AndAlso mivaRix.common.m_id <> "" Then Return open
        ' After a logout the old console closes on its worker thread: logging in again waits for it.
        UI.WaitFor(Function() Not Application.OpenForms.OfType(Of mivaRix.Chat)().Any(), 15)
        UI.Run(Sub()
                   Dim login = UI.Forms.Login
                   login.Show()
                   login.txtusername.Text = Account
                   login.txtoplogin.Text = OperatorLogin
                   login.txtoppass.Text = Password
                   UI.Click(login.btnLogin)
               End Sub)
        Assert.True(UI.WaitFor(Function() UI.Forms.Chat.Visible AndAlso mivaRix.common.m_id <> "", 60), "the console did not open: " & UI.LastMessage())
        Return UI.Eval(Function() UI.Forms.Chat)
    End Function

    ''' <summary>A visitor asks for a chat and the operator accepts it.</summary>
    Public Function Chatting(sid As String, name As String) As mivaRix.CreateChat
        Dim console = Session.Console()
        mivaRix.My.Settings.ShowNtf1 = False
        Server.Visitor(sid, "arrive", name)
        Server.Visitor(sid, "ask", "Hello?", "0")
        Assert.True(UI.WaitFor(Function() Page(console, sid) IsNot Nothing AndAlso Page(console, sid).Tooltip = "request"), "no request tab")
        UI.Run(Sub()
                   console.chattab.SelectedTabPage = Page(console, sid)
                   UI.Click(CType(Page(console, sid).Controls("chat" & sid), mivaRix.ViewQuestion).btnAccept)
               End Sub)
        Assert.True(UI.WaitFor(Function() ChatOf(console, sid) IsNot Nothing AndAlso ChatOf(console, sid).invitereq.Text = "" AndAlso ChatOf(console, sid).webb.Document IsNot Nothing), "chat not started")
        Return UI.Eval(Function() ChatOf(console, sid))
    End Function

    ''' <summary>Ends the chats as the tab's close button does, so that no other test finds them.</summary>
    Public Sub EndChats(ParamArray sids() As String)
        Dim console = Session.Console()
        For Each sid In sids
            UI.Run(Sub() If Page(console, sid) IsNot Nothing Then GetType(mivaRix.Chat).GetMethod("ChattabCloseButtonClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
                       Invoke(console, {console.chattab, New DevExpress.XtraTab.ClosePageButtonEventArgs(Page(console, sid))}))
        Next
    End Sub

    ''' <summary>Closes the console's chat tabs (logging out waits until there are none).</summary>
    Public Sub CloseTabs(chat As mivaRix.Chat)
        UI.Run(Sub()
                   While chat.chattab.TabPages.Count > 0
                       Dim page = chat.chattab.TabPages(0)
                       chat.chattab.TabPages.Remove(page)
                       page.Dispose()
                   End While
               End Sub)
    End Sub

    ''' <summary>
    ''' Logs out as the Logout button does. A Login window shown clears the session, so tests of
    ''' the Login window begin logged out, as the program shows it.
    ''' </summary>
    Public Sub Logout()
        Dim chat = UI.OpenForm(Of mivaRix.Chat)()
        If chat Is Nothing OrElse mivaRix.common.m_id = "" Then Return
        CloseTabs(chat)
        UI.Answer = DialogResult.Yes
        Try
            UI.Run(Sub() chat.BeginInvoke(New Action(AddressOf chat.btnLogout.InvokeOnClick)))
            Assert.True(UI.WaitFor(Function() mivaRix.common.m_id = "" AndAlso Application.OpenForms.OfType(Of mivaRix.Login)().Any(Function(f) f.Visible), 20), "not logged out")
        Finally
            UI.Answer = DialogResult.OK
        End Try
    End Sub
End Module

''' <summary>The stand-in server's MariaDB database, and a website visitor played on it.</summary>
Public Module Server
    Public Function Query(sql As String, ParamArray values() As Object) As DataTable
        Using conn As New MySqlConnection(mivaRix.My.Settings.connString_Server)
            conn.Open()
            Using cmd As New MySqlCommand(sql, conn)
                For i = 0 To values.Length - 1
                    cmd.Parameters.AddWithValue("@p" & i, values(i))
                Next
                Dim table As New DataTable
                table.Load(cmd.ExecuteReader())
                Return table
            End Using
        End Using
    End Function

    ''' <summary>Runs stubs/visitor.sh as the visitor with that sid, e.g. Visitor("v1", "ask", "Hello", "1").</summary>
    Public Sub Visitor(sid As String, ParamArray args() As String)
        Dim root = AppDomain.CurrentDomain.BaseDirectory
        Do Until IO.File.Exists(IO.Path.Combine(root, "stubs", "visitor.sh"))
            root = IO.Path.GetDirectoryName(root.TrimEnd("/"c))
        Loop
        Dim psi As New ProcessStartInfo("bash") With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        psi.Arguments = """" & IO.Path.Combine(root, "stubs", "visitor.sh") & """ " & String.Join(" ", args.Select(Function(a) """" & a.Replace("""", "\""") & """"))
        psi.EnvironmentVariables("SID") = sid
        Using p = Process.Start(psi)
            Dim output = p.StandardOutput.ReadToEnd() & p.StandardError.ReadToEnd()
            p.WaitForExit()
            Assert.True(p.ExitCode = 0, "visitor.sh " & String.Join(" ", args) & ": " & output)
        End Using
    End Sub
End Module

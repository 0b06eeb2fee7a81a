Imports Microsoft.Win32

''' <summary>
''' Lists the canned responses the chat window offers: the operator's own ones (values of the
''' Response key) and the account's (Response\Global, copied from the server at login). Only own
''' responses can be added or removed here; the caller reloads its list once this window closes.
''' </summary>
Public Class CannedResponses

    Public Sub New()
        InitializeComponent()
    End Sub
    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)
        Chat.VSManager.AddControl(Me, True)
    End Sub
    Protected Overrides Sub OnClosed(ByVal e As EventArgs)
        MyBase.OnClosed(e)
    End Sub

    ''' <summary>
    ''' Spelled as the chat window spells it (trailing backslash): Mono caches a key per spelling.
    ''' </summary>
    Private ReadOnly Property ownKey() As String
        Get
            Return "SOFTWARE\" + folder + "\" + mName + "\" + oName + "\Response\"
        End Get
    End Property

    Private Sub CannedResponses_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        loadList()
    End Sub

    ''' <summary>
    ''' Own responses come first, as in the chat window's list. The Source column tells them apart.
    ''' </summary>
    Private Sub loadList()
        ResponseList.Items.Clear()
        addValues(ownKey, "Own")
        addValues(ownKey + "Global", "Global")
        btnRemove.Enabled = False
    End Sub

    Private Sub addValues(ByVal path As String, ByVal kind As String)
        Try
            Using key As RegistryKey = Registry.LocalMachine.OpenSubKey(path)
                If key Is Nothing Then Exit Sub
                For Each regName As String In key.GetValueNames()
                    ResponseList.Items.Add(New ListViewItem(New String() {regName, CStr(key.GetValue(regName, "")), kind}))
                Next
            End Using
        Catch ex As Exception
            WriteErrorMessage("", ex.Message, "CannedResponses.addValues")
        End Try
    End Sub

    ''' <summary>
    ''' A name that already exists among the own responses has its text replaced.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        If Trim(txtName.Text) = "" Then
            DisplayMessage("Please enter a name for the response", MessageBoxIcon.Error)
            txtName.Focus()
            Exit Sub
        End If
        If Trim(txtResponse.Text) = "" Then
            DisplayMessage("Response cannot be blank", MessageBoxIcon.Error)
            txtResponse.Focus()
            Exit Sub
        End If
        Try
            Using key As RegistryKey = Registry.LocalMachine.CreateSubKey(ownKey)
                key.SetValue(Trim(txtName.Text), txtResponse.Text)
            End Using
            txtName.Text = ""
            txtResponse.Text = ""
        Catch ex As Exception
            DisplayMessage(ex.Message, MessageBoxIcon.Error)
        End Try
        loadList()
    End Sub

    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        If ResponseList.SelectedItems.Count = 0 Then Exit Sub
        Dim item As ListViewItem = ResponseList.SelectedItems(0)
        Try
            Using key As RegistryKey = Registry.LocalMachine.OpenSubKey(ownKey, True)
                key.DeleteValue(item.Text, False)
            End Using
        Catch ex As Exception
            DisplayMessage(ex.Message, MessageBoxIcon.Error)
        End Try
        loadList()
    End Sub

    ''' <summary>
    ''' Global responses belong to the account, so Remove is offered only for own ones.
    ''' </summary>
    Private Sub ResponseList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResponseList.SelectedIndexChanged
        btnRemove.Enabled = ResponseList.SelectedItems.Count > 0 AndAlso ResponseList.SelectedItems(0).SubItems(2).Text = "Own"
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class

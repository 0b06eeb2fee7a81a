' Shows the operators belonging to one department. The department id and name passed to the
' constructor are kept in fields until Load, which sets the window title from the name and fills
' the grid from oplist ordered by login.
Imports System.Collections.Generic
Imports System.Data
Imports System.Linq
Imports System.Windows.Forms
Imports System.Data.SqlServerCe
Public Class OpsDepList

    ''' <summary>
    ''' Filled only by the constructor and read at Load.
    ''' </summary>
    Dim newdepid As String = ""
    Dim newdepname As String = ""

    Public Sub New(ByVal dep_id As String, ByVal dep_name As String)
        MyBase.New()
        InitializeComponent()
        newdepid = dep_id
        newdepname = dep_name
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        Chat.VSManager.AddControl(Me, True)
    End Sub

    Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)
        MyBase.OnClosed(e)
    End Sub

    Private Sub OpsDepList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Operator List - Department (" & newdepname & ")"
        loadlist()
    End Sub

    Private Sub loadlist()
        Try
            Dim tempstmt As String = ""
            ' The department column holds either one id or several ids joined by "::". The four
            ' tests match the id alone, first, last, or in the middle. With id "3", the value
            ' "1::3::7" matches @dep4 and "3::7" matches @dep2. "13::7" matches nothing, because
            ' LIKE is anchored at both ends.
            tempstmt = "(department = @dep1 OR department like @dep2 OR department like @dep3 OR department like @dep4)"

            Using conn As SqlCeConnection = New SqlCeConnection(connString)
            conn.Open()
            Dim sqlcmd As String
            sqlcmd = "select fullname, login, email FROM oplist where " & tempstmt & " order by login asc"
            Dim InfoCommand As New SqlCeCommand(sqlcmd, conn)
            InfoCommand.Parameters.AddWithValue("@dep1", If(newdepid, ""))
            InfoCommand.Parameters.AddWithValue("@dep2", newdepid & "::%")
            InfoCommand.Parameters.AddWithValue("@dep3", "%::" & newdepid)
            InfoCommand.Parameters.AddWithValue("@dep4", "%::" & newdepid & "::%")
            Dim InfoDataAdapter As SqlCeDataAdapter = New SqlCeDataAdapter(InfoCommand)
            Dim InfoData As DataSet = New DataSet
            InfoDataAdapter.Fill(InfoData, "oplist")
            GridOpDepList.DataSource = InfoData.Tables(0)
            conn.Close()
            End Using
        Catch ex As Exception
            ' Errors are only logged, so the grid stays empty.
            WriteErrorMessage("", ex.Message, "OpsDepList - loadlist")
        End Try
    End Sub

End Class

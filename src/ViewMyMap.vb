''' <summary>
''' Shows a larger map in its own window by loading the site's geolocation page for the current
''' account and operator into an embedded browser. Toolbar buttons refresh that page or clear and
''' show overlays, applying each overlay action to both this map and the chat window's map.
''' </summary>
Public Class ViewMyMap

#Region "Query"

#End Region

#Region "Function & Sub"
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        Chat.VSManager.AddControl(Me, True)
    End Sub
    Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)
        MyBase.OnClosed(e)
    End Sub
#End Region
    Private Sub ViewMyMap_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Both names are escaped so that characters such as spaces or "&" stay inside their
        ' parameter, so "a&b" is sent as "a%26b".
        groBrowserLarge.Navigate(siteurl & "geolocation/index.php?account=" & Uri.EscapeDataString(mName) & "&opname=" & Uri.EscapeDataString(oName))
    End Sub

    Private Sub ToolStripButton2_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton2.Click
        groBrowserLarge.Refresh()
    End Sub
    Private Sub ToolStripButton5_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton5.Click
        ' Calling the same page script in both browsers keeps the two maps' overlays matching.
        groBrowserLarge.Document.InvokeScript("clearOverlays")
        Chat.geoBrowser.Document.InvokeScript("clearOverlays")
    End Sub

    Private Sub ToolStripButton9_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton9.Click
        groBrowserLarge.Document.InvokeScript("showOverlays")
        Chat.geoBrowser.Document.InvokeScript("showOverlays")
    End Sub

    ''' <summary>
    ''' Closing re-enables the chat window's Geo Location tab and shows its map again.
    ''' </summary>
    Private Sub ViewMyMap_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Chat.UiTabPage3.Enabled = True
        Chat.geoBrowser.Show()
    End Sub
End Class

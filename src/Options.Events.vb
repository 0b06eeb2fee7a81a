' Holds the Options form's event handlers and helpers. Checkbox and radio states are copied into
' My.Settings, and the Apply button is re-enabled whenever a watched control changes. On close,
' font, spell-check and right-to-left choices are pushed onto the Chat form and its open tabs. OK
' and Apply both reject a blank time format before calling ApplySettings, and OK then closes,
' which runs FormClosing. LoadColumns lays out one checkbox per visitors-grid column in three
' columns, using the shared fields _position, _left, _middle, _right and _top.
Imports Microsoft.Win32
Imports Janus.Windows.GridEX
Imports DevExpress.XtraEditors

Partial Public Class Options
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the checkbox's Checked state into the setting whose key is the control's Name and
    ''' returns that same Boolean, so the control and the setting must share a name.
    ''' </summary>
    Public Function applyNewSettings(ByRef ctrl As Janus.Windows.EditControls.UICheckBox)

        If ctrl.Checked Then
            My.Settings.Item(ctrl.Name) = True
            Return True
        Else
            My.Settings.Item(ctrl.Name) = False
            Return False
        End If
    End Function

    ''' <summary>
    ''' Only a checked radio writes str2 into setting str1; an unchecked one leaves the setting
    ''' untouched. Calling this for every radio of a group therefore stores the value of whichever
    ''' one is checked.
    ''' </summary>
    Public Function applyNewSettingsRadio(ByRef ctrl As Janus.Windows.EditControls.UIRadioButton, ByRef str1 As String, ByRef str2 As String)
        If ctrl.Checked Then
            My.Settings.Item(str1) = str2
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns True only when the stored setting str1 equals str2 under VB's "=" on the setting's
    ''' Object value, which tells whether the radio for str2 matches the saved choice.
    ''' </summary>
    Public Function checkRadioSettings(ByRef str1 As String, ByRef str2 As String)

        If My.Settings.Item(str1) = str2 Then

            Return True
        Else

            Return False
        End If

    End Function

    ''' <summary>
    ''' Opens the HKLM Run key with write access and adds or removes a value named common.folder
    ''' holding the executable path. Any failure, such as no write rights to HKLM or OpenSubKey
    ''' returning Nothing for a missing key, is swallowed by the Try.
    ''' </summary>
    Private Sub checkRegistry()
        Try
            Dim rkApp As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", True)
            If checkSettings(launchConsole) Then
                rkApp.SetValue(common.folder, Application.ExecutablePath.ToString)
            Else
                ' Writing an empty value first makes sure the entry exists, so DeleteValue with
                ' throwOnMissing True does not throw when autostart was never set.
                rkApp.SetValue(common.folder, "")
                rkApp.DeleteValue(common.folder, True)
            End If


            ' Repeats the same step under Wow6432Node for the 32-bit registry view; because both
            ' blocks share one Try, an exception in the first skips this one.
            rkApp = Registry.LocalMachine.OpenSubKey("SOFTWARE\Wow6432Node\Microsoft\Windows\CurrentVersion\Run", True)
            If checkSettings(launchConsole) Then
                rkApp.SetValue(common.folder, Application.ExecutablePath.ToString)
            Else
                rkApp.SetValue(common.folder, "")
                rkApp.DeleteValue(common.folder, True)
            End If
            rkApp.Close()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Runs on every close path (OK, Cancel or the window's close button), copying the Options
    ''' controls' state onto Chat.
    ''' </summary>
    Private Sub options_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        checkLogsSettings(checkSettings(logs))
        checkTabLocation(My.Settings.HLocation)

        If spellcheck.Checked Then
            Chat.rtb.SpellCheck.ShowMistakes = True

        Else


            Chat.rtb.SpellCheck.ShowMistakes = False
        End If

        Dim familyName As String = fontfamilylist.SelectedValue.ToString

        ' FontFamily.ToString gives text such as "[FontFamily: Name=Arial]", which these two lines
        ' cut down to "Arial" before comparing with the console's font (OK has stored it already).
        familyName = familyName.Replace("[FontFamily: Name=", "")
        familyName = familyName.Replace("]", "")

        ' Chat's list holds FontFamily objects, so its Name is compared with the cleaned text. On
        ' a mismatch the index is copied, which relies on both lists holding the same families in
        ' the same order.
        If familyName <> Chat.fontfamilylist.SelectedValue.Name Then
            Chat.fontfamilylist.SelectedIndex = fontfamilylist.SelectedIndex
        End If

        ' Size and colour come from My.Settings rather than from this form's controls, so only
        ' stored values reach Chat.
        If Chat.fontsizelist.SelectedIndex <> My.Settings.fontsizelist Then
            Chat.fontsizelist.SelectedIndex = My.Settings.fontsizelist
        End If

        If Chat.fontcolor.SelectedColor <> My.Settings.fontcolor Then
            Chat.fontcolor.SelectedColor = My.Settings.fontcolor
        End If


        If isrtl.Checked Then

            Chat.rtb.RightToLeft = Windows.Forms.RightToLeft.Yes
            Chat.split2.RightToLeft = Windows.Forms.RightToLeft.Yes

            ' Walks every chat tab backwards. Tabs with Tooltip "request" hold a ViewQuestion and
            ' the others, except "chatisclosed", hold a CreateChat; both are found under the key
            ' "chat" plus the tab's Name. The per-tab Try lets a tab with a missing control or
            ' unloaded document be skipped without stopping the loop.
            For y = Chat.chattab.TabPages.Count - 1 To 0 Step -1

                Try
                    If Not Chat.chattab.TabPages.Item(y).Tooltip = "request" And Not Chat.chattab.TabPages.Item(y).Tooltip = "chatisclosed" Then

                        Dim chatwindow As CreateChat = Chat.chattab.TabPages.Item(y).Controls.Item("chat" & Chat.chattab.TabPages.Item(y).Name)
                        ' Setting dir on the HTML element and the document's RightToLeft flips
                        ' messages already shown in the browser, not only new ones.
                        chatwindow.webb.Document.GetElementsByTagName("HTML")(0).SetAttribute("dir", "rtl")
                        chatwindow.webb.Document.RightToLeft = True
                    End If

                    If Chat.chattab.TabPages.Item(y).Tooltip = "request" And Not Chat.chattab.TabPages.Item(y).Tooltip = "chatisclosed" Then
                        Dim questionwindow As ViewQuestion = Chat.chattab.TabPages.Item(y).Controls.Item("chat" & Chat.chattab.TabPages.Item(y).Name)
                        questionwindow.DataGridView1.RightToLeft = Windows.Forms.RightToLeft.Yes
                    End If
                Catch ex As Exception

                End Try

            Next

        Else

            Chat.rtb.RightToLeft = Windows.Forms.RightToLeft.No
            Chat.split2.RightToLeft = Windows.Forms.RightToLeft.No
            ' Mirror of the right-to-left branch: sets "ltr" and RightToLeft.No on the same
            ' controls.
            For y = Chat.chattab.TabPages.Count - 1 To 0 Step -1

                Try

                    If Not Chat.chattab.TabPages.Item(y).Tooltip = "request" And Not Chat.chattab.TabPages.Item(y).Tooltip = "chatisclosed" Then

                        Dim chatwindow As CreateChat = Chat.chattab.TabPages.Item(y).Controls.Item("chat" & Chat.chattab.TabPages.Item(y).Name)
                        chatwindow.webb.Document.GetElementsByTagName("HTML")(0).SetAttribute("dir", "ltr")
                        chatwindow.webb.Document.RightToLeft = False
                    End If

                    If Chat.chattab.TabPages.Item(y).Tooltip = "request" And Not Chat.chattab.TabPages.Item(y).Tooltip = "chatisclosed" Then
                        Dim questionwindow As ViewQuestion = Chat.chattab.TabPages.Item(y).Controls.Item("chat" & Chat.chattab.TabPages.Item(y).Name)
                        questionwindow.DataGridView1.RightToLeft = Windows.Forms.RightToLeft.No
                    End If
                Catch ex As Exception

                End Try

            Next
        End If


        ' Clearing the default before loading makes spell checking use the dictionary selected now
        ' rather than the one loaded earlier.
        SpellCheckTextBox.DefaultDictionary = Nothing
        SpellCheckTextBox.LoadDefaultDictionary(CStr(default_dictionary.SelectedValue))
    End Sub

    ''' <summary>
    ''' The minutes field is usable only while the away option is checked.
    ''' </summary>
    Private Sub showAway_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles showAway.CheckedChanged
        If showAway.Checked = True Then
            minutes.Enabled = True
        Else
            minutes.Enabled = False
        End If

        btnApply.Enabled = True
    End Sub

    Private Sub logs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles logs.CheckedChanged
        ' Only CheckState.Checked enables the log options group; an indeterminate state disables
        ' it like unchecked.
        If logs.CheckState = CheckState.Checked Then
            UiGroupBox12.Enabled = True
        Else
            UiGroupBox12.Enabled = False
        End If

        btnApply.Enabled = True
    End Sub

    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click

        ' Trim turns a Nothing selection into "", so an empty selection is also refused and
        ' nothing is saved.
        If Trim(timesamplelist.SelectedValue) = "" Then
            common.DisplayMessage("Timespan can not null.", MessageBoxIcon.Error)
        Else
            ApplySettings()
            btnApply.Enabled = True
            Me.Close()
        End If


    End Sub

    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click

        If Trim(timesamplelist.SelectedValue) = "" Then
            common.DisplayMessage("Timespan can not null.", MessageBoxIcon.Error)
        Else
            ApplySettings()
            ' Apply stays disabled until one of the change handlers below enables it again.
            btnApply.Enabled = False

        End If


    End Sub

    Private Sub SimpleButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Try

            If My.Settings.fontfamilylist = "Arial" Then
                Dim defaultFamily As New FontFamily("Arial")
                fontfamilylist.SelectedValue = defaultFamily
            Else
                fontfamilylist.SelectedValue = My.Settings.fontfamilylist
            End If
        Catch ex As Exception

        End Try
        ' Restoring the saved font before Close makes FormClosing give Chat the saved font, not
        ' the cancelled choice.
        fontsizelist.SelectedIndex = My.Settings.fontsizelist
        fontcolor.SelectedColor = My.Settings.fontcolor

        Me.Close()
    End Sub

    Private Sub timesamplelist_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timesamplelist.SelectedValueChanged


        If Trim(timesamplelist.SelectedValue) <> "" Then
            ' Previews the chosen format on the current time; for example a format of "HH:mm" at
            ' 14:05 shows "14:05".
            timesamplestring.Text = Now.ToString(timesamplelist.SelectedValue)

        Else
            timesamplestring.Text = "Timespan can not blank."

        End If
        btnApply.Enabled = True

    End Sub

    Private Sub LoadColumns()

        ' Adds a checkbox for each column of the visitors grid's first table unless the column's
        ' key matches an InfoArray entry.
        For Each cc As GridEXColumn In Chat.VisitorsGrid.Tables(0).Columns


            If checkKeyExists(cc.Key) = False Then
                createCheckBox(cc)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Matching is by substring, not equality: a key "VisitorName" matches an entry "Name". When
    ''' InfoArray is empty, the loop never runs and False is returned, so every column gets a box.
    ''' </summary>
    Private Function checkKeyExists(ByVal key As String) As Boolean
        Dim bool As Boolean = False
        For i As Integer = 0 To InfoArray.Length - 1
            Dim str As String = InfoArray(i)
            If key.Contains(str) = True Then
                bool = True
                Exit For
            Else
                bool = False
            End If
        Next


        Return bool
    End Function

    ''' <summary>
    ''' Names the box "chk_" plus the column index and places it by _position, which cycles 1, 2, 3
    ''' across _left, _middle and _right. After the third box _position returns to 1 and _top grows
    ''' by 22, so the fourth box sits at (_left, old _top + 22).
    ''' </summary>
    Private Sub createCheckBox(ByVal column As GridEXColumn)
        Dim ch As New Janus.Windows.EditControls.UICheckBox
        ch.Name = "chk_" & column.Index.ToString
        ch.Text = column.Caption
        If _position = 1 Then
            ch.Location = New Point(_left, _top)
        End If

        If _position = 2 Then
            ch.Location = New Point(_middle, _top)
        End If

        If _position = 3 Then
            ch.Location = New Point(_right, _top)
        End If
        _position += 1
        If _position = 4 Then
            _position = 1
            _top += 22
        End If

        vtinfo.Controls.Add(ch)
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Opens the keyboard-layout help page under siteurl through common.openURL.
        common.openURL(siteurl & "change-keyboard-layout.php")
    End Sub

    Private Sub default_dictionary_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles default_dictionary.SelectedIndexChanged

        ' Looks for appPath/dictionary/<value>.dic. If it is missing, the user is offered the
        ' Dictionaries form and the selection is reset to the saved default_dictionary.
        Dim title As String = default_dictionary.SelectedItem.Text
        Dim _lang As String = CStr(default_dictionary.SelectedItem.Value)

        If Not IO.File.Exists(appPath & "/dictionary/" & _lang & ".dic") Then
            If XtraMessageBox.Show("'" & title & "' dictionary not found. Do you want to download now?", "Dictionary is missing", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Dictionaries.Show()
            End If
            default_dictionary.SelectedValue = My.Settings.default_dictionary
        End If
        btnApply.Enabled = True
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Dictionaries.Show()
    End Sub

    ''' <summary>
    ''' One handler serves many checkboxes and radio buttons; the type test means only those two
    ''' control types enable Apply.
    ''' </summary>
    Private Sub launchConsole_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles launchConsole.CheckedChanged, automaticLogin.CheckedChanged, showVisitorCount.CheckedChanged, hideConsoleTrayClose.CheckedChanged, hideConsoleTrayMin.CheckedChanged, showNtf2.CheckedChanged, showNtf1.CheckedChanged, showNtf3.CheckedChanged, saveArchive.CheckedChanged, showNtf5.CheckedChanged, showAwayLogin.CheckedChanged, logs_2.CheckedChanged, logs_3.CheckedChanged, logs_4.CheckedChanged, logs_1.CheckedChanged, showNtf4.CheckedChanged, spellcheck.CheckedChanged, isrtl.CheckedChanged, hlocation4.CheckedChanged, hlocation2.CheckedChanged, hlocation3.CheckedChanged, hlocation1.CheckedChanged, welcome_message_send.CheckedChanged, playSoundOut.CheckedChanged, playSoundIn.CheckedChanged, playSoundNtf1.CheckedChanged, playSoundNtf4.CheckedChanged, playSoundOutOps.CheckedChanged, playSoundInOps.CheckedChanged, showNtf6.CheckedChanged

        If TypeOf sender Is Janus.Windows.EditControls.UICheckBox Or TypeOf sender Is Janus.Windows.EditControls.UIRadioButton Then
            btnApply.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Shared by the sound frequency and font size lists; any selection change enables Apply.
    ''' </summary>
    Private Sub playSoundFrq_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles playSoundFrq.SelectedIndexChanged, fontsizelist.SelectedIndexChanged
        btnApply.Enabled = True
    End Sub

    Private Sub fontfamilylist_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fontfamilylist.SelectedValueChanged
        btnApply.Enabled = True
    End Sub

    Private Sub fontcolor_SelectedColorChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fontcolor.SelectedColorChanged
        btnApply.Enabled = True
    End Sub

End Class

' Copies option values between My.Settings and the controls of this dialog, in both directions.
' loadme reads each stored value into its checkbox, radio button, list or text box, and
' ApplySettings writes the same controls back in the same order, then logs the change and calls
' checkRegistry. Checkbox values are keyed by the control's Name, so each such setting must share
' its control's name. The Load handler runs loadme before LoadColumns, so the controls hold stored
' values by the time the form is shown.
Partial Public Class Options
    Inherits System.Windows.Forms.Form

    Private _position As Integer = 1
    Private _left As Integer = 9
    Private _middle As Integer = 120
    Private _right As Integer = 230
    Private _top As Integer = 40
    Public InfoArray() As String = New String() {"sid", "secure", "transcript", "trans", "rid", "question", "country_code", "status", "continent_code"}

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' MyBase.OnLoad raises the Load event, so options_Load and loadme finish before the form is
    ''' registered with Chat.VSManager.
    ''' </summary>
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        Chat.VSManager.AddControl(Me, True)
    End Sub
    Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)
        MyBase.OnClosed(e)
    End Sub
    ''' <summary>
    ''' Fills the controls first, then runs LoadColumns, and only then clears TextBox1.
    ''' </summary>
    Private Sub options_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        loadme()
        LoadColumns()
        TextBox1.Text = ""
    End Sub
    ''' <summary>
    ''' Passing "reset" reloads every control and then also calls Chat.formVisulStyle; the default
    ''' empty argument only reloads.
    ''' </summary>
    Sub loadme(Optional ByVal str = "")
        launchConsole.Checked = checkSettings(launchConsole)
        automaticLogin.Checked = checkSettings(automaticLogin)
        showAway.Checked = checkSettings(showAway)
        showAwayLogin.Checked = checkSettings(showAwayLogin)
        hideConsoleTrayMin.Checked = checkSettings(hideConsoleTrayMin)
        hideConsoleTrayClose.Checked = checkSettings(hideConsoleTrayClose)
        showVisitorCount.Checked = checkSettings(showVisitorCount)
        showNtf1.Checked = checkSettings(showNtf1)
        showNtf2.Checked = checkSettings(showNtf2)
        showNtf3.Checked = checkSettings(showNtf3)
        showNtf4.Checked = checkSettings(showNtf4)
        showNtf5.Checked = checkSettings(showNtf5)
        showNtf6.Checked = checkSettings(showNtf6)
        playSoundNtf1.Checked = checkSettings(playSoundNtf1)
        playSoundNtf4.Checked = checkSettings(playSoundNtf4)
        saveArchive.Checked = checkSettings(saveArchive)
        playSoundIn.Checked = checkSettings(playSoundIn)
        playSoundOut.Checked = checkSettings(playSoundOut)
        playSoundInOps.Checked = checkSettings(playSoundInOps)
        playSoundOutOps.Checked = checkSettings(playSoundOutOps)
        logs.Checked = checkSettings(logs)
        spellcheck.Checked = checkSettings(spellcheck)
        isrtl.Checked = checkSettings(isrtl)
        welcome_message.Text = My.Settings.welcome_message
        welcome_message_send.Checked = checkSettings(welcome_message_send)
        ' Minutes is copied in only when the stored showAway flag is true; otherwise the spinner
        ' is disabled and keeps whatever value it already had.
        If checkSettings(showAway) Then minutes.Value = My.Settings.Minutes Else minutes.Enabled = False
        ' Depends on the logs checkbox set a few lines above, so this step must stay after it.
        If logs.Checked Then UiGroupBox12.Enabled = True Else UiGroupBox12.Enabled = False
        logs_1.Checked = checkSettings(logs_1)
        logs_2.Checked = checkSettings(logs_2)
        logs_3.Checked = checkSettings(logs_3)
        logs_4.Checked = checkSettings(logs_4)
        ' All four radios read the single "hlocation" key, each compared against its own value of
        ' Top, Bottom, Right or Left.
        hlocation1.Checked = checkRadioSettings("hlocation", "Top")
        hlocation2.Checked = checkRadioSettings("hlocation", "Bottom")
        hlocation3.Checked = checkRadioSettings("hlocation", "Right")
        hlocation4.Checked = checkRadioSettings("hlocation", "Left")
        ' Arial is wrapped in a FontFamily object while other names are assigned as plain strings;
        ' any exception is swallowed, leaving the list as it was and letting the rest of loading
        ' go on.
        Try
            If My.Settings.fontfamilylist = "Arial" Then
                Dim myFontFamily As FontFamily = New FontFamily("Arial")
                fontfamilylist.SelectedValue = myFontFamily
            Else

                fontfamilylist.SelectedValue = My.Settings.fontfamilylist
            End If
        Catch ex As Exception
        End Try
        fontsizelist.SelectedIndex = My.Settings.fontsizelist
        fontcolor.SelectedColor = My.Settings.fontcolor
        default_dictionary.SelectedValue = My.Settings.default_dictionary
        playSoundFrq.SelectedValue = My.Settings.playSoundFrq
        timesamplelist.Text = My.Settings.dateformat
        If str = "reset" Then
            Chat.formVisulStyle()
        End If
    End Sub
    Private Sub ApplySettings()
        applyNewSettings(launchConsole)
        applyNewSettings(automaticLogin)
        applyNewSettings(showAway)
        applyNewSettings(showAwayLogin)
        applyNewSettings(hideConsoleTrayMin)
        applyNewSettings(hideConsoleTrayClose)
        applyNewSettings(showVisitorCount)
        applyNewSettings(showNtf1)
        applyNewSettings(showNtf2)
        applyNewSettings(showNtf3)
        applyNewSettings(showNtf4)
        applyNewSettings(showNtf5)
        applyNewSettings(showNtf6)
        applyNewSettings(playSoundNtf1)
        applyNewSettings(playSoundNtf4)
        applyNewSettings(saveArchive)
        applyNewSettings(playSoundIn)
        applyNewSettings(playSoundOut)
        applyNewSettings(playSoundInOps)
        applyNewSettings(playSoundOutOps)
        applyNewSettings(logs)
        applyNewSettings(logs_1)
        applyNewSettings(logs_2)
        applyNewSettings(logs_3)
        applyNewSettings(logs_4)
        applyNewSettings(spellcheck)
        applyNewSettings(isrtl)
        My.Settings.welcome_message = Trim(welcome_message.Text)
        applyNewSettings(welcome_message_send)
        ' Minutes is saved only when applyNewSettings for showAway returns true.
        If applyNewSettings(showAway) Then My.Settings.Minutes = minutes.Value

        applyNewSettingsRadio(hlocation1, "hlocation", "Top")
        applyNewSettingsRadio(hlocation2, "hlocation", "Bottom")
        applyNewSettingsRadio(hlocation3, "hlocation", "Right")
        applyNewSettingsRadio(hlocation4, "hlocation", "Left")
        ' Only the family's Name string is stored, which is why loadme turns Arial back into a
        ' FontFamily when reading it.
        My.Settings.fontfamilylist = fontfamilylist.SelectedValue.Name
        My.Settings.fontsizelist = Me.fontsizelist.SelectedIndex
        My.Settings.fontcolor = fontcolor.SelectedColor
        ' An empty dictionary selection is stored as "en_US" rather than as an empty value.
        If default_dictionary.SelectedValue = "" Then
            My.Settings.default_dictionary = "en_US"
        Else
            My.Settings.default_dictionary = default_dictionary.SelectedValue
        End If
        My.Settings.playSoundFrq = playSoundFrq.SelectedValue
        ' The date format is saved from SelectedValue, while loadme restores it into Text.
        My.Settings.dateformat = timesamplelist.SelectedValue
        ' Logging and the registry check run only after every value has been written to
        ' My.Settings.
        WriteEventLog("Settings have been modified", "logs_1")
        checkRegistry()
    End Sub
    ''' <summary>
    ''' Looks up My.Settings by the control's Name and returns True only when that setting equals
    ''' True, and False otherwise.
    ''' </summary>
    Public Function checkSettings(ByRef ctrl As System.Windows.Forms.Control)
        If My.Settings(ctrl.Name) = True Then
            checkSettings = True
        Else
            checkSettings = False
        End If
    End Function
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RemoveMessages
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RemoveMessages))
        Me.OfficeFormAdorner1 = New Janus.Windows.Ribbon.OfficeFormAdorner(Me.components)
        Me.UiGroupBox1 = New Janus.Windows.EditControls.UIGroupBox()
        Me.UiGroupBox2 = New Janus.Windows.EditControls.UIGroupBox()
        Me.btnRemove = New DevExpress.XtraEditors.SimpleButton()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.UiRadioButton6 = New Janus.Windows.EditControls.UIRadioButton()
        Me.rdCustomdate = New Janus.Windows.EditControls.UIRadioButton()
        Me.txtdays = New System.Windows.Forms.TextBox()
        Me.UiGroupBox4 = New Janus.Windows.EditControls.UIGroupBox()
        Me.dateRange = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.UiGroupBox3 = New Janus.Windows.EditControls.UIGroupBox()
        Me.updown = New Janus.Windows.GridEX.EditControls.IntegerUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.UiRadioButton7 = New Janus.Windows.EditControls.UIRadioButton()
        Me.rdLast15 = New Janus.Windows.EditControls.UIRadioButton()
        Me.rdLast7 = New Janus.Windows.EditControls.UIRadioButton()
        Me.rdYesterday = New Janus.Windows.EditControls.UIRadioButton()
        Me.rdToday = New Janus.Windows.EditControls.UIRadioButton()
        CType(Me.OfficeFormAdorner1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox1.SuspendLayout()
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox2.SuspendLayout()
        CType(Me.UiGroupBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox4.SuspendLayout()
        CType(Me.UiGroupBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'OfficeFormAdorner1
        '
        Me.OfficeFormAdorner1.Form = Me
        Me.OfficeFormAdorner1.VisualStyle = Janus.Windows.Ribbon.VisualStyle.Office2010
        '
        'UiGroupBox1
        '
        Me.UiGroupBox1.BackgroundStyle = Janus.Windows.EditControls.BackgroundStyle.Panel
        Me.UiGroupBox1.Controls.Add(Me.UiGroupBox2)
        Me.UiGroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UiGroupBox1.FrameStyle = Janus.Windows.EditControls.FrameStyle.None
        Me.UiGroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.UiGroupBox1.Name = "UiGroupBox1"
        Me.UiGroupBox1.Padding = New System.Windows.Forms.Padding(10, 5, 10, 10)
        Me.UiGroupBox1.Size = New System.Drawing.Size(374, 291)
        Me.UiGroupBox1.TabIndex = 0
        Me.UiGroupBox1.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2007
        '
        'UiGroupBox2
        '
        Me.UiGroupBox2.BackgroundStyle = Janus.Windows.EditControls.BackgroundStyle.Panel
        Me.UiGroupBox2.Controls.Add(Me.btnRemove)
        Me.UiGroupBox2.Controls.Add(Me.TextBox1)
        Me.UiGroupBox2.Controls.Add(Me.UiRadioButton6)
        Me.UiGroupBox2.Controls.Add(Me.rdCustomdate)
        Me.UiGroupBox2.Controls.Add(Me.txtdays)
        Me.UiGroupBox2.Controls.Add(Me.UiGroupBox4)
        Me.UiGroupBox2.Controls.Add(Me.UiGroupBox3)
        Me.UiGroupBox2.Controls.Add(Me.UiRadioButton7)
        Me.UiGroupBox2.Controls.Add(Me.rdLast15)
        Me.UiGroupBox2.Controls.Add(Me.rdLast7)
        Me.UiGroupBox2.Controls.Add(Me.rdYesterday)
        Me.UiGroupBox2.Controls.Add(Me.rdToday)
        Me.UiGroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UiGroupBox2.Location = New System.Drawing.Point(10, 5)
        Me.UiGroupBox2.Name = "UiGroupBox2"
        Me.UiGroupBox2.Size = New System.Drawing.Size(354, 276)
        Me.UiGroupBox2.TabIndex = 0
        Me.UiGroupBox2.Text = "Select Date Range"
        Me.UiGroupBox2.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2007
        '
        'btnRemove
        '
        Me.btnRemove.Location = New System.Drawing.Point(141, 241)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(75, 23)
        Me.btnRemove.TabIndex = 0
        Me.btnRemove.Text = "Remove"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(45, 244)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(80, 20)
        Me.TextBox1.TabIndex = 0
        Me.TextBox1.Visible = False
        '
        'UiRadioButton6
        '
        Me.UiRadioButton6.AutoSize = True
        Me.UiRadioButton6.BackColor = System.Drawing.Color.Transparent
        Me.UiRadioButton6.Location = New System.Drawing.Point(12, 130)
        Me.UiRadioButton6.Name = "UiRadioButton6"
        Me.UiRadioButton6.Size = New System.Drawing.Size(113, 17)
        Me.UiRadioButton6.TabIndex = 0
        Me.UiRadioButton6.Text = "Selected Date Only"
        Me.UiRadioButton6.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'rdCustomdate
        '
        Me.rdCustomdate.AutoSize = True
        Me.rdCustomdate.BackColor = System.Drawing.Color.Transparent
        Me.rdCustomdate.Location = New System.Drawing.Point(12, 50)
        Me.rdCustomdate.Name = "rdCustomdate"
        Me.rdCustomdate.Size = New System.Drawing.Size(117, 17)
        Me.rdCustomdate.TabIndex = 0
        Me.rdCustomdate.Text = "Custom Date Range"
        Me.rdCustomdate.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'txtdays
        '
        Me.txtdays.Location = New System.Drawing.Point(10, 244)
        Me.txtdays.Name = "txtdays"
        Me.txtdays.Size = New System.Drawing.Size(29, 20)
        Me.txtdays.TabIndex = 0
        Me.txtdays.Text = "7"
        Me.txtdays.Visible = False
        '
        'UiGroupBox4
        '
        Me.UiGroupBox4.BackgroundStyle = Janus.Windows.EditControls.BackgroundStyle.Panel
        Me.UiGroupBox4.Controls.Add(Me.dateRange)
        Me.UiGroupBox4.Controls.Add(Me.Label2)
        Me.UiGroupBox4.Enabled = False
        Me.UiGroupBox4.Location = New System.Drawing.Point(12, 153)
        Me.UiGroupBox4.Name = "UiGroupBox4"
        Me.UiGroupBox4.Size = New System.Drawing.Size(333, 48)
        Me.UiGroupBox4.TabIndex = 0
        Me.UiGroupBox4.Text = "Selected Date"
        Me.UiGroupBox4.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2007
        '
        'dateRange
        '
        Me.dateRange.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dateRange.CustomFormat = "MM-dd-yyyy"
        Me.dateRange.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Custom
        Me.dateRange.DropDownCalendar.OfficeColorScheme = Janus.Windows.CalendarCombo.OfficeColorScheme.Silver
        Me.dateRange.DropDownCalendar.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.Office2007
        Me.dateRange.Location = New System.Drawing.Point(222, 17)
        Me.dateRange.MinDate = New Date(1800, 1, 1, 0, 0, 0, 0)
        Me.dateRange.Name = "dateRange"
        Me.dateRange.OfficeColorScheme = Janus.Windows.CalendarCombo.OfficeColorScheme.Silver
        Me.dateRange.ShowUpDown = True
        Me.dateRange.Size = New System.Drawing.Size(100, 20)
        Me.dateRange.TabIndex = 1
        Me.dateRange.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.Office2007
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(6, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(132, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Remove Record for (Date)"
        '
        'UiGroupBox3
        '
        Me.UiGroupBox3.BackgroundStyle = Janus.Windows.EditControls.BackgroundStyle.Panel
        Me.UiGroupBox3.Controls.Add(Me.updown)
        Me.UiGroupBox3.Controls.Add(Me.Label1)
        Me.UiGroupBox3.Enabled = False
        Me.UiGroupBox3.Location = New System.Drawing.Point(12, 73)
        Me.UiGroupBox3.Name = "UiGroupBox3"
        Me.UiGroupBox3.Size = New System.Drawing.Size(333, 48)
        Me.UiGroupBox3.TabIndex = 0
        Me.UiGroupBox3.Text = "Custom Range"
        Me.UiGroupBox3.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2007
        '
        'updown
        '
        Me.updown.Location = New System.Drawing.Point(222, 17)
        Me.updown.Minimum = 1
        Me.updown.Name = "updown"
        Me.updown.Size = New System.Drawing.Size(100, 20)
        Me.updown.TabIndex = 0
        Me.updown.UseCompatibleTextRendering = False
        Me.updown.Value = 1
        Me.updown.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(6, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(148, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Remove Record Since (Days)"
        '
        'UiRadioButton7
        '
        Me.UiRadioButton7.AutoSize = True
        Me.UiRadioButton7.BackColor = System.Drawing.Color.Transparent
        Me.UiRadioButton7.ForeColor = System.Drawing.Color.Red
        Me.UiRadioButton7.Location = New System.Drawing.Point(12, 212)
        Me.UiRadioButton7.Name = "UiRadioButton7"
        Me.UiRadioButton7.Size = New System.Drawing.Size(75, 17)
        Me.UiRadioButton7.TabIndex = 0
        Me.UiRadioButton7.Text = "Remove All"
        Me.UiRadioButton7.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'rdLast15
        '
        Me.rdLast15.AutoSize = True
        Me.rdLast15.BackColor = System.Drawing.Color.Transparent
        Me.rdLast15.Location = New System.Drawing.Point(262, 22)
        Me.rdLast15.Name = "rdLast15"
        Me.rdLast15.Size = New System.Drawing.Size(83, 17)
        Me.rdLast15.TabIndex = 0
        Me.rdLast15.Text = "Last 15 Days"
        Me.rdLast15.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'rdLast7
        '
        Me.rdLast7.AutoSize = True
        Me.rdLast7.BackColor = System.Drawing.Color.Transparent
        Me.rdLast7.Checked = True
        Me.rdLast7.Location = New System.Drawing.Point(175, 22)
        Me.rdLast7.Name = "rdLast7"
        Me.rdLast7.Size = New System.Drawing.Size(77, 17)
        Me.rdLast7.TabIndex = 0
        Me.rdLast7.TabStop = True
        Me.rdLast7.Text = "Last 7 Days"
        Me.rdLast7.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'rdYesterday
        '
        Me.rdYesterday.AutoSize = True
        Me.rdYesterday.BackColor = System.Drawing.Color.Transparent
        Me.rdYesterday.Location = New System.Drawing.Point(97, 22)
        Me.rdYesterday.Name = "rdYesterday"
        Me.rdYesterday.Size = New System.Drawing.Size(68, 17)
        Me.rdYesterday.TabIndex = 0
        Me.rdYesterday.Text = "Yesterday"
        Me.rdYesterday.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'rdToday
        '
        Me.rdToday.AutoSize = True
        Me.rdToday.BackColor = System.Drawing.Color.Transparent
        Me.rdToday.Location = New System.Drawing.Point(12, 22)
        Me.rdToday.Name = "rdToday"
        Me.rdToday.Size = New System.Drawing.Size(75, 17)
        Me.rdToday.TabIndex = 0
        Me.rdToday.Text = "Today Only"
        Me.rdToday.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'RemoveMessages
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(374, 291)
        Me.Controls.Add(Me.UiGroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "RemoveMessages"
        Me.Text = "Remove"
        CType(Me.OfficeFormAdorner1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox1.ResumeLayout(False)
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox2.ResumeLayout(False)
        Me.UiGroupBox2.PerformLayout()
        CType(Me.UiGroupBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox4.ResumeLayout(False)
        Me.UiGroupBox4.PerformLayout()
        CType(Me.UiGroupBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox3.ResumeLayout(False)
        Me.UiGroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OfficeFormAdorner1 As Janus.Windows.Ribbon.OfficeFormAdorner
    Friend WithEvents UiGroupBox1 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents UiGroupBox2 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents rdToday As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents rdYesterday As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents rdLast7 As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents UiRadioButton7 As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents rdCustomdate As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents UiGroupBox3 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents updown As Janus.Windows.GridEX.EditControls.IntegerUpDown
    Friend WithEvents txtdays As System.Windows.Forms.TextBox
    Friend WithEvents btnRemove As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents rdLast15 As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents UiRadioButton6 As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents UiGroupBox4 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dateRange As Janus.Windows.CalendarCombo.CalendarCombo
End Class

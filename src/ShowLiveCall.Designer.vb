<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ShowLiveCall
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ShowLiveCall))
        Me.OfficeFormAdorner1 = New Janus.Windows.Ribbon.OfficeFormAdorner(Me.components)
        Me.btnVideoCall = New DevExpress.XtraEditors.SimpleButton
        Me.btnAudioCall = New DevExpress.XtraEditors.SimpleButton
        Me.UiGroupBox11 = New Janus.Windows.EditControls.UIGroupBox
        Me.lnktextOnly = New System.Windows.Forms.LinkLabel
        CType(Me.OfficeFormAdorner1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UiGroupBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox11.SuspendLayout()
        Me.SuspendLayout()
        '
        'OfficeFormAdorner1
        '
        Me.OfficeFormAdorner1.Form = Me
        Me.OfficeFormAdorner1.VisualStyle = Janus.Windows.Ribbon.VisualStyle.Office2007
        '
        'btnVideoCall
        '
        Me.btnVideoCall.Image = Global.mivaRix.My.Resources.Resources.video_call
        Me.btnVideoCall.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnVideoCall.Location = New System.Drawing.Point(10, 10)
        Me.btnVideoCall.Name = "btnVideoCall"
        Me.btnVideoCall.Size = New System.Drawing.Size(77, 75)
        Me.btnVideoCall.TabIndex = 1
        Me.btnVideoCall.Text = "Video Call"
        '
        'btnAudioCall
        '
        Me.btnAudioCall.Image = Global.mivaRix.My.Resources.Resources.audio_call
        Me.btnAudioCall.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnAudioCall.Location = New System.Drawing.Point(97, 10)
        Me.btnAudioCall.Name = "btnAudioCall"
        Me.btnAudioCall.Size = New System.Drawing.Size(77, 75)
        Me.btnAudioCall.TabIndex = 1
        Me.btnAudioCall.Text = "Audio Call"
        '
        'UiGroupBox11
        '
        Me.UiGroupBox11.BackgroundStyle = Janus.Windows.EditControls.BackgroundStyle.Gradient2007
        Me.UiGroupBox11.Controls.Add(Me.lnktextOnly)
        Me.UiGroupBox11.Controls.Add(Me.btnAudioCall)
        Me.UiGroupBox11.Controls.Add(Me.btnVideoCall)
        Me.UiGroupBox11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UiGroupBox11.FrameStyle = Janus.Windows.EditControls.FrameStyle.None
        Me.UiGroupBox11.Location = New System.Drawing.Point(0, 0)
        Me.UiGroupBox11.Name = "UiGroupBox11"
        Me.UiGroupBox11.Size = New System.Drawing.Size(168, 110)
        Me.UiGroupBox11.TabIndex = 9
        Me.UiGroupBox11.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2007
        '
        'lnktextOnly
        '
        Me.lnktextOnly.BackColor = System.Drawing.Color.Transparent
        Me.lnktextOnly.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lnktextOnly.Location = New System.Drawing.Point(0, 90)
        Me.lnktextOnly.Name = "lnktextOnly"
        Me.lnktextOnly.Size = New System.Drawing.Size(168, 20)
        Me.lnktextOnly.TabIndex = 2
        Me.lnktextOnly.TabStop = True
        Me.lnktextOnly.Text = "No, continue conversation in text"
        Me.lnktextOnly.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ShowLiveCall
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(168, 110)
        Me.ControlBox = False
        Me.Controls.Add(Me.UiGroupBox11)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ShowLiveCall"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.OfficeFormAdorner1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UiGroupBox11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox11.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OfficeFormAdorner1 As Janus.Windows.Ribbon.OfficeFormAdorner
    Friend WithEvents btnAudioCall As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnVideoCall As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents UiGroupBox11 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents lnktextOnly As System.Windows.Forms.LinkLabel
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FeedbackForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FeedbackForm))
        Me.OfficeFormAdorner1 = New Janus.Windows.Ribbon.OfficeFormAdorner(Me.components)
        Me.UiGroupBox11 = New Janus.Windows.EditControls.UIGroupBox()
        Me.UiGroupBox2 = New Janus.Windows.EditControls.UIGroupBox()
        Me.EditBox7 = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.btnSubmit = New DevExpress.XtraEditors.SimpleButton()
        Me.UiGroupBox1 = New Janus.Windows.EditControls.UIGroupBox()
        Me.RatingControl3 = New mivaRix.RatingControl()
        Me.RatingControl2 = New mivaRix.RatingControl()
        Me.RatingControl1 = New mivaRix.RatingControl()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.EditBox4 = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.ratingBG = New System.ComponentModel.BackgroundWorker()
        CType(Me.OfficeFormAdorner1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UiGroupBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox11.SuspendLayout()
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox1.SuspendLayout()
        CType(Me.RatingControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RatingControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RatingControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OfficeFormAdorner1
        '
        Me.OfficeFormAdorner1.Form = Me
        Me.OfficeFormAdorner1.VisualStyle = Janus.Windows.Ribbon.VisualStyle.VistaBlend
        '
        'UiGroupBox11
        '
        Me.UiGroupBox11.BackgroundStyle = Janus.Windows.EditControls.BackgroundStyle.ControlContainer
        Me.UiGroupBox11.Controls.Add(Me.UiGroupBox2)
        Me.UiGroupBox11.Controls.Add(Me.btnCancel)
        Me.UiGroupBox11.Controls.Add(Me.btnSubmit)
        Me.UiGroupBox11.Controls.Add(Me.UiGroupBox1)
        Me.UiGroupBox11.Controls.Add(Me.Label2)
        Me.UiGroupBox11.Controls.Add(Me.Label1)
        Me.UiGroupBox11.Controls.Add(Me.EditBox4)
        Me.UiGroupBox11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UiGroupBox11.FrameStyle = Janus.Windows.EditControls.FrameStyle.None
        Me.UiGroupBox11.Location = New System.Drawing.Point(0, 0)
        Me.UiGroupBox11.Name = "UiGroupBox11"
        Me.UiGroupBox11.Size = New System.Drawing.Size(300, 231)
        Me.UiGroupBox11.TabIndex = 0
        Me.UiGroupBox11.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.OfficeCommandBar
        '
        'UiGroupBox2
        '
        Me.UiGroupBox2.BackgroundStyle = Janus.Windows.EditControls.BackgroundStyle.ControlContainer
        Me.UiGroupBox2.Controls.Add(Me.EditBox7)
        Me.UiGroupBox2.Controls.Add(Me.PictureBox1)
        Me.UiGroupBox2.Controls.Add(Me.Label4)
        Me.UiGroupBox2.Controls.Add(Me.Label6)
        Me.UiGroupBox2.Controls.Add(Me.Label7)
        Me.UiGroupBox2.Controls.Add(Me.Label5)
        Me.UiGroupBox2.Controls.Add(Me.Label3)
        Me.UiGroupBox2.FrameStyle = Janus.Windows.EditControls.FrameStyle.None
        Me.UiGroupBox2.Location = New System.Drawing.Point(0, 0)
        Me.UiGroupBox2.Name = "UiGroupBox2"
        Me.UiGroupBox2.Size = New System.Drawing.Size(10, 232)
        Me.UiGroupBox2.TabIndex = 0
        Me.UiGroupBox2.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.OfficeCommandBar
        '
        'EditBox7
        '
        Me.EditBox7.Enabled = False
        Me.EditBox7.Location = New System.Drawing.Point(12, 48)
        Me.EditBox7.Multiline = True
        Me.EditBox7.Name = "EditBox7"
        Me.EditBox7.Size = New System.Drawing.Size(280, 83)
        Me.EditBox7.TabIndex = 0
        Me.EditBox7.VisualStyle = CType(6, Janus.Windows.GridEX.VisualStyle)
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = Global.mivaRix.My.Resources.Resources.progressbar
        Me.PictureBox1.Location = New System.Drawing.Point(47, 204)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(200, 20)
        Me.PictureBox1.TabIndex = 23
        Me.PictureBox1.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(61, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(11, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "-"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label6.Location = New System.Drawing.Point(75, 162)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(159, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Thankyou for the feedback"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(116, 184)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(69, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Submitting..."
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(9, 31)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(115, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Comment / Feedback :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(9, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Ratings : "
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(213, 204)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Cancel"
        '
        'btnSubmit
        '
        Me.btnSubmit.Location = New System.Drawing.Point(134, 204)
        Me.btnSubmit.Name = "btnSubmit"
        Me.btnSubmit.Size = New System.Drawing.Size(75, 23)
        Me.btnSubmit.TabIndex = 2
        Me.btnSubmit.Text = "Submit"
        '
        'UiGroupBox1
        '
        Me.UiGroupBox1.BackColor = System.Drawing.Color.White
        Me.UiGroupBox1.Controls.Add(Me.RatingControl3)
        Me.UiGroupBox1.Controls.Add(Me.RatingControl2)
        Me.UiGroupBox1.Controls.Add(Me.RatingControl1)
        Me.UiGroupBox1.Controls.Add(Me.Label10)
        Me.UiGroupBox1.Controls.Add(Me.Label9)
        Me.UiGroupBox1.Controls.Add(Me.Label8)
        Me.UiGroupBox1.FrameStyle = Janus.Windows.EditControls.FrameStyle.None
        Me.UiGroupBox1.Location = New System.Drawing.Point(12, 22)
        Me.UiGroupBox1.Name = "UiGroupBox1"
        Me.UiGroupBox1.Size = New System.Drawing.Size(279, 81)
        Me.UiGroupBox1.TabIndex = 0
        Me.UiGroupBox1.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'RatingControl3
        '
        Me.RatingControl3.BackColor = System.Drawing.Color.Transparent
        Me.RatingControl3.CurrentRating = 0
        Me.RatingControl3.LabelAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RatingControl3.LabelText = "RateLabel"
        Me.RatingControl3.LabelTextItems = New String() {"Poor", "Fair", "Good", "Better", "Best"}
        Me.RatingControl3.LabelTypeHover = mivaRix.RatingControl.eLabelType.TextItems
        Me.RatingControl3.LabelTypeText = mivaRix.RatingControl.eLabelType.Text
        Me.RatingControl3.Location = New System.Drawing.Point(176, 54)
        Me.RatingControl3.Name = "RatingControl3"
        Me.RatingControl3.RadiusInner = 0!
        Me.RatingControl3.RadiusOuter = 8.0!
        Me.RatingControl3.Shape = mivaRix.RatingControl.eShape.Star
        Me.RatingControl3.ShapeBorderFilledColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.RatingControl3.ShapeBorderHoverColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.RatingControl3.ShapeColorFill = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(1, Byte), Integer))
        Me.RatingControl3.ShapeColorHover = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(129, Byte), Integer))
        Me.RatingControl3.ShapeNumberShow = mivaRix.RatingControl.eShapeNumberShow.None
        Me.RatingControl3.Size = New System.Drawing.Size(100, 19)
        Me.RatingControl3.TabIndex = 0
        '
        'RatingControl2
        '
        Me.RatingControl2.BackColor = System.Drawing.Color.Transparent
        Me.RatingControl2.CurrentRating = 0
        Me.RatingControl2.LabelAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RatingControl2.LabelText = "RateLabel"
        Me.RatingControl2.LabelTextItems = New String() {"Poor", "Fair", "Good", "Better", "Best"}
        Me.RatingControl2.LabelTypeHover = mivaRix.RatingControl.eLabelType.TextItems
        Me.RatingControl2.LabelTypeText = mivaRix.RatingControl.eLabelType.Text
        Me.RatingControl2.Location = New System.Drawing.Point(176, 30)
        Me.RatingControl2.Name = "RatingControl2"
        Me.RatingControl2.RadiusInner = 0!
        Me.RatingControl2.RadiusOuter = 8.0!
        Me.RatingControl2.Shape = mivaRix.RatingControl.eShape.Star
        Me.RatingControl2.ShapeBorderFilledColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.RatingControl2.ShapeBorderHoverColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.RatingControl2.ShapeColorFill = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(1, Byte), Integer))
        Me.RatingControl2.ShapeColorHover = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(129, Byte), Integer))
        Me.RatingControl2.ShapeNumberShow = mivaRix.RatingControl.eShapeNumberShow.None
        Me.RatingControl2.Size = New System.Drawing.Size(100, 19)
        Me.RatingControl2.TabIndex = 0
        '
        'RatingControl1
        '
        Me.RatingControl1.BackColor = System.Drawing.Color.Transparent
        Me.RatingControl1.CurrentRating = 0
        Me.RatingControl1.LabelAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RatingControl1.LabelText = "RateLabel"
        Me.RatingControl1.LabelTextItems = New String() {"Poor", "Fair", "Good", "Better", "Best"}
        Me.RatingControl1.LabelTypeHover = mivaRix.RatingControl.eLabelType.TextItems
        Me.RatingControl1.LabelTypeText = mivaRix.RatingControl.eLabelType.Text
        Me.RatingControl1.Location = New System.Drawing.Point(176, 6)
        Me.RatingControl1.Name = "RatingControl1"
        Me.RatingControl1.RadiusInner = 0!
        Me.RatingControl1.RadiusOuter = 8.0!
        Me.RatingControl1.Shape = mivaRix.RatingControl.eShape.Star
        Me.RatingControl1.ShapeBorderFilledColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.RatingControl1.ShapeBorderHoverColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.RatingControl1.ShapeColorFill = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(1, Byte), Integer))
        Me.RatingControl1.ShapeColorHover = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(129, Byte), Integer))
        Me.RatingControl1.ShapeNumberShow = mivaRix.RatingControl.eShapeNumberShow.None
        Me.RatingControl1.Size = New System.Drawing.Size(100, 19)
        Me.RatingControl1.TabIndex = 0
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label10.Location = New System.Drawing.Point(3, 57)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(108, 13)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Scope of Features"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label9.Location = New System.Drawing.Point(3, 33)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(54, 13)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Stability"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label8.Location = New System.Drawing.Point(3, 9)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(47, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Overall"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(12, 109)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(108, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Comment / Feedback"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(12, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Ratings"
        '
        'EditBox4
        '
        Me.EditBox4.BorderStyle = Janus.Windows.GridEX.BorderStyle.None
        Me.EditBox4.Location = New System.Drawing.Point(12, 125)
        Me.EditBox4.MaxLength = 250
        Me.EditBox4.Multiline = True
        Me.EditBox4.Name = "EditBox4"
        Me.EditBox4.Size = New System.Drawing.Size(279, 72)
        Me.EditBox4.TabIndex = 1
        Me.EditBox4.VisualStyle = CType(5, Janus.Windows.GridEX.VisualStyle)
        '
        'ratingBG
        '
        Me.ratingBG.WorkerSupportsCancellation = True
        '
        'FeedbackForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(300, 231)
        Me.Controls.Add(Me.UiGroupBox11)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FeedbackForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Rating / Feedback"
        CType(Me.OfficeFormAdorner1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UiGroupBox11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox11.ResumeLayout(False)
        Me.UiGroupBox11.PerformLayout()
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox2.ResumeLayout(False)
        Me.UiGroupBox2.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox1.ResumeLayout(False)
        Me.UiGroupBox1.PerformLayout()
        CType(Me.RatingControl3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RatingControl2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RatingControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OfficeFormAdorner1 As Janus.Windows.Ribbon.OfficeFormAdorner
    Friend WithEvents UiGroupBox11 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents EditBox4 As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents UiGroupBox1 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents RatingControl1 As mivaRix.RatingControl
    Friend WithEvents RatingControl3 As mivaRix.RatingControl
    Friend WithEvents RatingControl2 As mivaRix.RatingControl
    Friend WithEvents ratingBG As System.ComponentModel.BackgroundWorker
    Friend WithEvents UiGroupBox2 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents EditBox7 As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnSubmit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
End Class

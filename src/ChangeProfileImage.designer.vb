<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ChangeProfileImage
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ChangeProfileImage))
        Me.OfficeFormAdorner1 = New Janus.Windows.Ribbon.OfficeFormAdorner(Me.components)
        Me.UiGroupBox1 = New Janus.Windows.EditControls.UIGroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.UiGroupBox3 = New Janus.Windows.EditControls.UIGroupBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.txtimageUrl = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.btnuploadUrl = New DevExpress.XtraEditors.SimpleButton()
        Me.UiGroupBox2 = New Janus.Windows.EditControls.UIGroupBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btnComImage = New DevExpress.XtraEditors.SimpleButton()
        Me.txtimagecomputer = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.btnuploadComp = New DevExpress.XtraEditors.SimpleButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.UpdatePI = New System.ComponentModel.BackgroundWorker()
        Me.UploadPI = New System.ComponentModel.BackgroundWorker()
        CType(Me.OfficeFormAdorner1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox1.SuspendLayout()
        CType(Me.UiGroupBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox3.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OfficeFormAdorner1
        '
        Me.OfficeFormAdorner1.Form = Me
        '
        'UiGroupBox1
        '
        Me.UiGroupBox1.BackgroundStyle = Janus.Windows.EditControls.BackgroundStyle.Panel
        Me.UiGroupBox1.Controls.Add(Me.Label2)
        Me.UiGroupBox1.Controls.Add(Me.UiGroupBox3)
        Me.UiGroupBox1.Controls.Add(Me.UiGroupBox2)
        Me.UiGroupBox1.Controls.Add(Me.Label1)
        Me.UiGroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UiGroupBox1.FrameStyle = Janus.Windows.EditControls.FrameStyle.None
        Me.UiGroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.UiGroupBox1.Name = "UiGroupBox1"
        Me.UiGroupBox1.Size = New System.Drawing.Size(420, 167)
        Me.UiGroupBox1.TabIndex = 0
        Me.UiGroupBox1.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2007
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label2.ForeColor = System.Drawing.Color.Gray
        Me.Label2.Location = New System.Drawing.Point(0, 149)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(420, 18)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Note - Upload file size cannot exceed 1 MB (1024 KB)."
        '
        'UiGroupBox3
        '
        Me.UiGroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.UiGroupBox3.Controls.Add(Me.PictureBox2)
        Me.UiGroupBox3.Controls.Add(Me.txtimageUrl)
        Me.UiGroupBox3.Controls.Add(Me.btnuploadUrl)
        Me.UiGroupBox3.Location = New System.Drawing.Point(12, 86)
        Me.UiGroupBox3.Name = "UiGroupBox3"
        Me.UiGroupBox3.Size = New System.Drawing.Size(398, 55)
        Me.UiGroupBox3.TabIndex = 5
        Me.UiGroupBox3.Text = "Update a image via URL"
        Me.UiGroupBox3.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2007
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.Image = Global.mivaRix.My.Resources.Resources.progress
        Me.PictureBox2.Location = New System.Drawing.Point(283, 23)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(24, 20)
        Me.PictureBox2.TabIndex = 17
        Me.PictureBox2.TabStop = False
        Me.PictureBox2.Visible = False
        '
        'txtimageUrl
        '
        Me.txtimageUrl.Location = New System.Drawing.Point(8, 22)
        Me.txtimageUrl.Name = "txtimageUrl"
        Me.txtimageUrl.Size = New System.Drawing.Size(227, 21)
        Me.txtimageUrl.TabIndex = 6
        '
        'btnuploadUrl
        '
        Me.btnuploadUrl.Location = New System.Drawing.Point(311, 22)
        Me.btnuploadUrl.Name = "btnuploadUrl"
        Me.btnuploadUrl.Size = New System.Drawing.Size(75, 23)
        Me.btnuploadUrl.TabIndex = 7
        Me.btnuploadUrl.Text = "Update"
        '
        'UiGroupBox2
        '
        Me.UiGroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.UiGroupBox2.Controls.Add(Me.PictureBox1)
        Me.UiGroupBox2.Controls.Add(Me.btnComImage)
        Me.UiGroupBox2.Controls.Add(Me.txtimagecomputer)
        Me.UiGroupBox2.Controls.Add(Me.btnuploadComp)
        Me.UiGroupBox2.Location = New System.Drawing.Point(12, 25)
        Me.UiGroupBox2.Name = "UiGroupBox2"
        Me.UiGroupBox2.Size = New System.Drawing.Size(398, 55)
        Me.UiGroupBox2.TabIndex = 1
        Me.UiGroupBox2.Text = "Upload a image from your computer"
        Me.UiGroupBox2.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2007
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = Global.mivaRix.My.Resources.Resources.progress
        Me.PictureBox1.Location = New System.Drawing.Point(283, 22)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(24, 20)
        Me.PictureBox1.TabIndex = 17
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'btnComImage
        '
        Me.btnComImage.Location = New System.Drawing.Point(241, 21)
        Me.btnComImage.Name = "btnComImage"
        Me.btnComImage.Size = New System.Drawing.Size(34, 23)
        Me.btnComImage.TabIndex = 3
        Me.btnComImage.Text = "..."
        '
        'txtimagecomputer
        '
        Me.txtimagecomputer.Enabled = False
        Me.txtimagecomputer.Location = New System.Drawing.Point(8, 22)
        Me.txtimagecomputer.Name = "txtimagecomputer"
        Me.txtimagecomputer.Size = New System.Drawing.Size(227, 21)
        Me.txtimagecomputer.TabIndex = 2
        '
        'btnuploadComp
        '
        Me.btnuploadComp.Location = New System.Drawing.Point(311, 21)
        Me.btnuploadComp.Name = "btnuploadComp"
        Me.btnuploadComp.Size = New System.Drawing.Size(75, 23)
        Me.btnuploadComp.TabIndex = 4
        Me.btnuploadComp.Text = "Upload"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(420, 22)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Please select a image."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'UpdatePI
        '
        Me.UpdatePI.WorkerSupportsCancellation = True
        '
        'UploadPI
        '
        Me.UploadPI.WorkerSupportsCancellation = True
        '
        'ChangeProfileImage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(420, 167)
        Me.Controls.Add(Me.UiGroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ChangeProfileImage"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Change Profile Image"
        CType(Me.OfficeFormAdorner1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox1.ResumeLayout(False)
        CType(Me.UiGroupBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox3.ResumeLayout(False)
        Me.UiGroupBox3.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox2.ResumeLayout(False)
        Me.UiGroupBox2.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OfficeFormAdorner1 As Janus.Windows.Ribbon.OfficeFormAdorner
    Friend WithEvents UiGroupBox1 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents UiGroupBox2 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents UiGroupBox3 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents btnuploadComp As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnuploadUrl As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtimagecomputer As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents txtimageUrl As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnComImage As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents UpdatePI As System.ComponentModel.BackgroundWorker
    Friend WithEvents UploadPI As System.ComponentModel.BackgroundWorker
End Class

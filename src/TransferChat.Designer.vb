<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TransferChat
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
        Dim GridTransfer_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TransferChat))
        Me.OfficeFormAdorner1 = New Janus.Windows.Ribbon.OfficeFormAdorner(Me.components)
        Me.UiGroupBox1 = New Janus.Windows.EditControls.UIGroupBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.selectDepartment = New Janus.Windows.EditControls.UIComboBox()
        Me.GridTransfer = New Janus.Windows.GridEX.GridEX()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.transBtn = New DevExpress.XtraEditors.SimpleButton()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.whichOp = New System.Windows.Forms.TextBox()
        Me.whichDep = New System.Windows.Forms.TextBox()
        Me.startTransBg = New System.ComponentModel.BackgroundWorker()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.OfficeFormAdorner1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.GridTransfer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.UiGroupBox1.Controls.Add(Me.Panel2)
        Me.UiGroupBox1.Controls.Add(Me.GridTransfer)
        Me.UiGroupBox1.Controls.Add(Me.Panel1)
        Me.UiGroupBox1.Controls.Add(Me.whichOp)
        Me.UiGroupBox1.Controls.Add(Me.whichDep)
        Me.UiGroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UiGroupBox1.FrameStyle = Janus.Windows.EditControls.FrameStyle.None
        Me.UiGroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.UiGroupBox1.Name = "UiGroupBox1"
        Me.UiGroupBox1.Size = New System.Drawing.Size(390, 218)
        Me.UiGroupBox1.TabIndex = 0
        Me.UiGroupBox1.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.Controls.Add(Me.LinkLabel1)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.selectDepartment)
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(10, 180)
        Me.Panel2.TabIndex = 2
        Me.Panel2.Visible = False
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.DisabledLinkColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LinkLabel1.LinkColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LinkLabel1.Location = New System.Drawing.Point(156, 73)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(91, 13)
        Me.LinkLabel1.TabIndex = 7
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Change Operator"
        Me.LinkLabel1.VisitedLinkColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        '
        'Label4
        '
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label4.Location = New System.Drawing.Point(0, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(10, 46)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Please select department from below list and click on ""Transfer"" button"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(22, 104)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(117, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Select Department:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(156, 55)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(51, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "OP Name"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(22, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Transfer To:"
        '
        'selectDepartment
        '
        Me.selectDepartment.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.selectDepartment.Location = New System.Drawing.Point(159, 99)
        Me.selectDepartment.Name = "selectDepartment"
        Me.selectDepartment.Size = New System.Drawing.Size(177, 21)
        Me.selectDepartment.TabIndex = 4
        Me.selectDepartment.Text = "Select Department"
        Me.selectDepartment.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'GridTransfer
        '
        Me.GridTransfer.AllowColumnDrag = False
        Me.GridTransfer.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.GridTransfer.AlternatingColors = True
        Me.GridTransfer.ColumnAutoResize = True
        GridTransfer_DesignTimeLayout.LayoutString = resources.GetString("GridTransfer_DesignTimeLayout.LayoutString")
        Me.GridTransfer.DesignTimeLayout = GridTransfer_DesignTimeLayout
        Me.GridTransfer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridTransfer.EnterKeyBehavior = Janus.Windows.GridEX.EnterKeyBehavior.NextControlOnLastCell
        Me.GridTransfer.FocusCellDisplayMode = Janus.Windows.GridEX.FocusCellDisplayMode.Highlighted
        Me.GridTransfer.FocusStyle = Janus.Windows.GridEX.FocusStyle.Solid
        Me.GridTransfer.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.GridTransfer.GroupByBoxVisible = False
        Me.GridTransfer.HideColumnsWhenGrouped = Janus.Windows.GridEX.InheritableBoolean.[False]
        Me.GridTransfer.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.GridTransfer.Location = New System.Drawing.Point(0, 0)
        Me.GridTransfer.Name = "GridTransfer"
        Me.GridTransfer.NewRowEnterKeyBehavior = Janus.Windows.GridEX.NewRowEnterKeyBehavior.EnterKeyAddsNewRow
        Me.GridTransfer.NewRowPosition = Janus.Windows.GridEX.NewRowPosition.BottomRow
        Me.GridTransfer.OfficeColorScheme = Janus.Windows.GridEX.OfficeColorScheme.Gray
        Me.GridTransfer.Size = New System.Drawing.Size(390, 180)
        Me.GridTransfer.TabIndex = 0
        Me.GridTransfer.ThemedAreas = Janus.Windows.GridEX.ThemedArea.None
        Me.GridTransfer.UpdateMode = Janus.Windows.GridEX.UpdateMode.CellUpdate
        Me.GridTransfer.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.transBtn)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 180)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(390, 38)
        Me.Panel1.TabIndex = 0
        '
        'transBtn
        '
        Me.transBtn.Location = New System.Drawing.Point(159, 8)
        Me.transBtn.Name = "transBtn"
        Me.transBtn.Size = New System.Drawing.Size(75, 23)
        Me.transBtn.TabIndex = 0
        Me.transBtn.Text = "Transfer"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.progress
        Me.PictureBox1.Location = New System.Drawing.Point(240, 9)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(24, 20)
        Me.PictureBox1.TabIndex = 2
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'whichOp
        '
        Me.whichOp.Location = New System.Drawing.Point(378, 25)
        Me.whichOp.Name = "whichOp"
        Me.whichOp.Size = New System.Drawing.Size(104, 21)
        Me.whichOp.TabIndex = 0
        Me.whichOp.Visible = False
        '
        'whichDep
        '
        Me.whichDep.Location = New System.Drawing.Point(488, 25)
        Me.whichDep.Name = "whichDep"
        Me.whichDep.Size = New System.Drawing.Size(104, 21)
        Me.whichDep.TabIndex = 1
        Me.whichDep.Visible = False
        '
        'startTransBg
        '
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'TransferChat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(390, 218)
        Me.Controls.Add(Me.UiGroupBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TransferChat"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Transfer Visitor to.."
        CType(Me.OfficeFormAdorner1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox1.ResumeLayout(False)
        Me.UiGroupBox1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.GridTransfer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OfficeFormAdorner1 As Janus.Windows.Ribbon.OfficeFormAdorner
    Friend WithEvents UiGroupBox1 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents whichOp As System.Windows.Forms.TextBox
    Friend WithEvents startTransBg As System.ComponentModel.BackgroundWorker
    Friend WithEvents whichDep As System.Windows.Forms.TextBox
    Friend WithEvents GridTransfer As Janus.Windows.GridEX.GridEX
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents transBtn As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents selectDepartment As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class

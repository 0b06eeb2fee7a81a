<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ArchiveVisitorAll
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
        Dim GridArchiveAll_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Me.GridArchiveAll = New Janus.Windows.GridEX.GridEX()
        Me.lblCount = New System.Windows.Forms.Label()
        CType(Me.GridArchiveAll, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GridArchiveAll
        '
        Me.GridArchiveAll.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[False]
        Me.GridArchiveAll.AlternatingColors = True
        Me.GridArchiveAll.ColumnAutoResize = True
        GridArchiveAll_DesignTimeLayout.LayoutString = "pid|pid|Text|0|False;name|Name;ip|IP Address;email|E-mail;operator|Operator;department|Department;host|Host;date|Date;time|Time"
        Me.GridArchiveAll.DesignTimeLayout = GridArchiveAll_DesignTimeLayout
        Me.GridArchiveAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridArchiveAll.GroupByBoxVisible = False
        Me.GridArchiveAll.Location = New System.Drawing.Point(0, 0)
        Me.GridArchiveAll.Name = "GridArchiveAll"
        Me.GridArchiveAll.Size = New System.Drawing.Size(760, 330)
        Me.GridArchiveAll.TabIndex = 0
        Me.GridArchiveAll.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'lblCount
        '
        Me.lblCount.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblCount.Location = New System.Drawing.Point(0, 330)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(760, 22)
        Me.lblCount.TabIndex = 1
        Me.lblCount.Text = "0 Archive Found"
        Me.lblCount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ArchiveVisitorAll
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(760, 352)
        Me.Controls.Add(Me.GridArchiveAll)
        Me.Controls.Add(Me.lblCount)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = My.Resources.Resources.taskbar_favicon
        Me.Name = "ArchiveVisitorAll"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Visitor Archive - All"
        CType(Me.GridArchiveAll, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GridArchiveAll As Janus.Windows.GridEX.GridEX
    Friend WithEvents lblCount As System.Windows.Forms.Label
End Class

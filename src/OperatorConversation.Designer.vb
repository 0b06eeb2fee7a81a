<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OperatorConversation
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
        Me.components = New System.ComponentModel.Container
        Dim GridOPConversation_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OperatorConversation))
        Me.OfficeFormAdorner1 = New Janus.Windows.Ribbon.OfficeFormAdorner(Me.components)
        Me.GridOPConversation = New Janus.Windows.GridEX.GridEX
        CType(Me.OfficeFormAdorner1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridOPConversation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OfficeFormAdorner1
        '
        Me.OfficeFormAdorner1.Form = Me
        '
        'GridOPConversation
        '
        Me.GridOPConversation.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.GridOPConversation.AlternatingColors = True
        Me.GridOPConversation.ColumnAutoResize = True
        GridOPConversation_DesignTimeLayout.LayoutString = resources.GetString("GridOPConversation_DesignTimeLayout.LayoutString")
        Me.GridOPConversation.DesignTimeLayout = GridOPConversation_DesignTimeLayout
        Me.GridOPConversation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridOPConversation.EnterKeyBehavior = Janus.Windows.GridEX.EnterKeyBehavior.NextCell
        Me.GridOPConversation.FocusCellDisplayMode = Janus.Windows.GridEX.FocusCellDisplayMode.UseSelectedFormatting
        Me.GridOPConversation.FocusStyle = Janus.Windows.GridEX.FocusStyle.Dotted
        Me.GridOPConversation.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.GridOPConversation.GroupByBoxVisible = False
        Me.GridOPConversation.HideColumnsWhenGrouped = Janus.Windows.GridEX.InheritableBoolean.[False]
        Me.GridOPConversation.Hierarchical = True
        Me.GridOPConversation.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.GridOPConversation.Location = New System.Drawing.Point(0, 0)
        Me.GridOPConversation.Name = "GridOPConversation"
        Me.GridOPConversation.OfficeColorScheme = Janus.Windows.GridEX.OfficeColorScheme.Blue
        Me.GridOPConversation.Size = New System.Drawing.Size(320, 360)
        Me.GridOPConversation.TabIndex = 0
        Me.GridOPConversation.ThemedAreas = Janus.Windows.GridEX.ThemedArea.None
        Me.GridOPConversation.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2010
        '
        'OperatorConversation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(320, 360)
        Me.Controls.Add(Me.GridOPConversation)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "OperatorConversation"
        Me.Text = "Operator Conversations"
        CType(Me.OfficeFormAdorner1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridOPConversation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OfficeFormAdorner1 As Janus.Windows.Ribbon.OfficeFormAdorner
    Friend WithEvents GridOPConversation As Janus.Windows.GridEX.GridEX
End Class

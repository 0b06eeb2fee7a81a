<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OpsDepList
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
        Dim GridOpDepList_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OpsDepList))
        Me.OfficeFormAdorner1 = New Janus.Windows.Ribbon.OfficeFormAdorner(Me.components)
        Me.GridOpDepList = New Janus.Windows.GridEX.GridEX
        CType(Me.OfficeFormAdorner1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridOpDepList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OfficeFormAdorner1
        '
        Me.OfficeFormAdorner1.Form = Me
        '
        'GridOpDepList
        '
        Me.GridOpDepList.AllowColumnDrag = False
        Me.GridOpDepList.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.GridOpDepList.AlternatingColors = True
        Me.GridOpDepList.ColumnAutoResize = True
        GridOpDepList_DesignTimeLayout.LayoutString = resources.GetString("GridOpDepList_DesignTimeLayout.LayoutString")
        Me.GridOpDepList.DesignTimeLayout = GridOpDepList_DesignTimeLayout
        Me.GridOpDepList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridOpDepList.EnterKeyBehavior = Janus.Windows.GridEX.EnterKeyBehavior.NextCell
        Me.GridOpDepList.FocusCellDisplayMode = Janus.Windows.GridEX.FocusCellDisplayMode.UseSelectedFormatting
        Me.GridOpDepList.FocusStyle = Janus.Windows.GridEX.FocusStyle.Dotted
        Me.GridOpDepList.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.GridOpDepList.GroupByBoxVisible = False
        Me.GridOpDepList.HideColumnsWhenGrouped = Janus.Windows.GridEX.InheritableBoolean.[False]
        Me.GridOpDepList.Location = New System.Drawing.Point(0, 0)
        Me.GridOpDepList.Name = "GridOpDepList"
        Me.GridOpDepList.NewRowEnterKeyBehavior = Janus.Windows.GridEX.NewRowEnterKeyBehavior.AddNewRowOnLastRowColumn
        Me.GridOpDepList.NewRowPosition = Janus.Windows.GridEX.NewRowPosition.BottomRow
        Me.GridOpDepList.OfficeColorScheme = Janus.Windows.GridEX.OfficeColorScheme.Blue
        Me.GridOpDepList.Size = New System.Drawing.Size(502, 216)
        Me.GridOpDepList.TabIndex = 1
        Me.GridOpDepList.ThemedAreas = Janus.Windows.GridEX.ThemedArea.None
        Me.GridOpDepList.UpdateMode = Janus.Windows.GridEX.UpdateMode.CellUpdate
        Me.GridOpDepList.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2010
        '
        'OpsDepList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(502, 216)
        Me.Controls.Add(Me.GridOpDepList)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "OpsDepList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Operator List"
        CType(Me.OfficeFormAdorner1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridOpDepList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OfficeFormAdorner1 As Janus.Windows.Ribbon.OfficeFormAdorner
    Friend WithEvents GridOpDepList As Janus.Windows.GridEX.GridEX
End Class

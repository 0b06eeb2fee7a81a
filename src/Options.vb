' Designer-maintained half of the Options form, holding the component container that is disposed
' with the form and the fields for its controls. These include radio buttons, check boxes, an edit
' box, a combo box, group boxes, labels and a tab page. Each control field is declared WithEvents,
' so Handles clauses anywhere in this partial class can bind to its events.
Imports Janus.Windows.GridEX.EditControls

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Options
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The disposing flag separates an explicit Dispose call from finalization, and the
            ' Nothing check covers a form whose container was never assigned.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Running this in Finally means the base form still releases its own resources even if
            ' disposing the container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend visibility lets other code in the same assembly read or set these controls directly.
    ''' </summary>
    Friend WithEvents hlocation4 As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents hlocation2 As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents hlocation3 As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents hlocation1 As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents UiGroupBox19 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents welcome_message As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents welcome_message_send As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents XtraTabPage5 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents UiGroupBox17 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents playSoundOut As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents playSoundIn As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents playSoundNtf1 As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents playSoundNtf4 As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents UiGroupBox21 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents playSoundOutOps As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents playSoundInOps As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents playSoundFrq As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents Label16 As Label
    Friend WithEvents UiGroupBox22 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents showNtf6 As Janus.Windows.EditControls.UICheckBox

#Region "Declarations"

#End Region

End Class

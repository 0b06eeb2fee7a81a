' Stand-in for the DevExpress WinForms library (DevExpress.XtraEditors): the editors and buttons
' the program uses, built on System.Windows.Forms controls.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.Utils

Namespace DevExpress.XtraEditors.Controls
    Public Enum BorderStyles
        [Default]
        NoBorder
    End Enum
End Namespace

Namespace DevExpress.XtraEditors
    Public Enum ImageLocation
        [Default]
        MiddleCenter
    End Enum

    Public Class SimpleButton
        Inherits Button

        ''' <summary>Free text kept with the button (callers store data in it); it is not shown.</summary>
        Public Property ToolTip As String = ""
        Public Property ImageLocation As ImageLocation

        ''' <summary>False keeps the button from taking the focus when clicked.</summary>
        Public Property AllowFocus As Boolean
            Get
                Return GetStyle(ControlStyles.Selectable)
            End Get
            Set(value As Boolean)
                SetStyle(ControlStyles.Selectable, value)
            End Set
        End Property
    End Class

    ''' <summary>A push button that toggles Checked on each click.</summary>
    Public Class CheckButton
        Inherits CheckBox

        Public Sub New()
            MyBase.Appearance = System.Windows.Forms.Appearance.Button
            TextAlign = ContentAlignment.MiddleCenter
        End Sub

        Public Shadows ReadOnly Property Appearance As New AppearanceObject

        Public Sub PerformClick()
            OnClick(EventArgs.Empty)
        End Sub
    End Class

    Public Class TextEdit
        Inherits TextBox

        Public ReadOnly Property Properties As TextEditProperties
        Public Property AllowHtmlTextInToolTip As DefaultBoolean

        Public Sub New()
            Properties = New TextEditProperties(Me)
        End Sub

        ''' <summary>
        ''' Unlike the DevExpress TextEdit, which keeps the object assigned to EditValue as it is,
        ''' this stub keeps only the value's string form in Text, so reading EditValue back always
        ''' gives a String, and an assigned Nothing reads back as an empty string.
        ''' </summary>
        Public Property EditValue As Object
            Get
                Return Text
            End Get
            Set(value As Object)
                Text = If(value Is Nothing, "", value.ToString())
            End Set
        End Property
    End Class

    Public Class TextEditProperties
        Implements ISupportInitialize

        Private ReadOnly owner As TextEdit

        Friend Sub New(owner As TextEdit)
            Me.owner = owner
        End Sub

        Public ReadOnly Property Appearance As New AppearanceObject

        ''' <summary>False lets the editor keep the height it is given.</summary>
        Public Property AutoHeight As Boolean
            Get
                Return owner.AutoSize
            End Get
            Set(value As Boolean)
                owner.AutoSize = value
            End Set
        End Property

        Public Property PasswordChar As Char
            Get
                Return owner.PasswordChar
            End Get
            Set(value As Char)
                owner.PasswordChar = value
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class XtraForm
        Inherits Form
    End Class

    ''' <summary>A scrolling panel whose RemoveByKey may be called from a worker thread.</summary>
    Public Class XtraScrollableControl
        Inherits Panel

        Public Sub New()
            AutoScroll = True
        End Sub

        Public ReadOnly Property Appearance As New AppearanceObject

        Protected Overrides Function CreateControlsInstance() As Control.ControlCollection
            Return New ScrollableControls(Me)
        End Function

        Private Class ScrollableControls
            Inherits Control.ControlCollection

            Public Sub New(owner As Control)
                MyBase.New(owner)
            End Sub

            Public Overrides Sub RemoveByKey(key As String)
                If Owner.InvokeRequired Then
                    Owner.Invoke(New Action(Sub() RemoveByKey(key)))
                Else
                    MyBase.RemoveByKey(key)
                End If
            End Sub
        End Class
    End Class

    Public NotInheritable Class XtraMessageBox
        Public Shared Function Show(text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon) As DialogResult
            Return MessageBox.Show(text, caption, buttons, icon)
        End Function
    End Class
End Namespace

' Stand-in for the Utility.WinForms spell-check library. Words are checked with the
' WeCantSpell.Hunspell package against <exe folder>/dictionary/<lang>.dic and .aff (a downloaded
' .dic alone takes the affix rules of /usr/share/hunspell/<lang>.aff).
Imports System.Drawing
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Windows.Forms
Imports WeCantSpell.Hunspell

Namespace Utility.WinForms
    ''' <summary>
    ''' Watches one text box. While ShowMistakes is on, every paint of the box is followed by a wavy
    ''' line under each word the dictionary rejects; SpellCheckErrorPaint is raised for each such word
    ''' first. A new SpellCheckTextBox for the same box takes over from the earlier one.
    ''' </summary>
    Public Class SpellCheckTextBox
        Inherits NativeWindow

        Public Class Dictionary
            Public Enum SpellCheckWordError
                CaseError
                Ignore
                SpellError
            End Enum

            Private ReadOnly words As WordList

            Friend Sub New(dicFile As String, affFile As String)
                words = WordList.CreateFromFiles(dicFile, affFile)
            End Sub

            ''' <summary>Nothing for a correct word; CaseError when the word is right in another case.</summary>
            Friend Function Check(word As String) As SpellCheckWordError?
                If words.Check(word) Then Return Nothing
                Dim lower As String = word.ToLower()
                If words.Check(lower) OrElse words.Check(Char.ToUpper(lower(0)) & lower.Substring(1)) Then
                    Return SpellCheckWordError.CaseError
                End If
                Return SpellCheckWordError.SpellError
            End Function
        End Class

        Public Structure SpellCheckCustomPaintEventArgs
            Public WordState As Dictionary.SpellCheckWordError
            Public Word As String
        End Structure

        Public Delegate Sub SpellCheckErrorPaintEventHandler(sender As Object, ByRef e As SpellCheckCustomPaintEventArgs)
        Public Event SpellCheckErrorPaint As SpellCheckErrorPaintEventHandler

        Private Const WM_PAINT As Integer = &HF
        Private Shared ReadOnly attached As New Collections.Generic.Dictionary(Of TextBoxBase, SpellCheckTextBox)
        Private Shared ReadOnly wordPattern As New Regex("\p{L}+(?:'\p{L}+)*")

        ''' <summary>Used by boxes given no dictionary of their own; en_US is loaded when it is Nothing.</summary>
        Public Shared Property DefaultDictionary As Dictionary

        Public Shared Sub LoadDefaultDictionary(lang As String)
            Dim folder As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "dictionary")
            Dim dicFile As String = Path.Combine(folder, lang & ".dic")
            Dim affFile As String = Path.Combine(folder, lang & ".aff")
            ' The program downloads only the .dic; Hunspell also needs the language's affix rules:
            ' when none lie beside it, those of the system's Hunspell dictionaries are used.
            If Not File.Exists(affFile) Then affFile = "/usr/share/hunspell/" & lang & ".aff"
            If File.Exists(dicFile) AndAlso File.Exists(affFile) Then DefaultDictionary = New Dictionary(dicFile, affFile)
        End Sub

        Private ReadOnly box As TextBoxBase
        Private ReadOnly ownDictionary As Dictionary
        Private _showMistakes As Boolean

        Public Property MistakeColor As Color = Color.Red
        Public Property CaseMistakeColor As Color = Color.Orange
        Public Property IgnoreColor As Color = Color.Gray

        Public Sub New(textBox As TextBoxBase, dictionary As Dictionary)
            box = textBox
            ownDictionary = dictionary
            Dim earlier As SpellCheckTextBox = Nothing
            If attached.TryGetValue(textBox, earlier) Then earlier.Detach()
            attached(textBox) = Me
            AddHandler box.HandleCreated, AddressOf Box_HandleCreated
            AddHandler box.HandleDestroyed, AddressOf Box_HandleDestroyed
            AddHandler box.TextChanged, AddressOf Box_TextChanged
            AddHandler box.Disposed, AddressOf Box_Disposed
            If box.IsHandleCreated Then AssignHandle(box.Handle)
        End Sub

        Public Property ShowMistakes As Boolean
            Get
                Return _showMistakes
            End Get
            Set(value As Boolean)
                _showMistakes = value
                box.Invalidate()
            End Set
        End Property

        Private Sub Detach()
            RemoveHandler box.HandleCreated, AddressOf Box_HandleCreated
            RemoveHandler box.HandleDestroyed, AddressOf Box_HandleDestroyed
            RemoveHandler box.TextChanged, AddressOf Box_TextChanged
            RemoveHandler box.Disposed, AddressOf Box_Disposed
            If Handle <> IntPtr.Zero Then ReleaseHandle()
            box.Invalidate()
        End Sub

        Private Sub Box_HandleCreated(sender As Object, e As EventArgs)
            AssignHandle(box.Handle)
        End Sub

        Private Sub Box_HandleDestroyed(sender As Object, e As EventArgs)
            ReleaseHandle()
        End Sub

        Private Sub Box_TextChanged(sender As Object, e As EventArgs)
            ' Underlines move with the text, so the whole box is repainted.
            If _showMistakes Then box.Invalidate()
        End Sub

        Private Sub Box_Disposed(sender As Object, e As EventArgs)
            Detach()
            attached.Remove(box)
        End Sub

        Protected Overrides Sub WndProc(ByRef m As Message)
            MyBase.WndProc(m)
            If m.Msg = WM_PAINT AndAlso _showMistakes Then DrawMistakes()
        End Sub

        Private Sub DrawMistakes()
            If ownDictionary Is Nothing AndAlso DefaultDictionary Is Nothing Then LoadDefaultDictionary("en_US")
            Dim dict As Dictionary = If(ownDictionary, DefaultDictionary)
            If dict Is Nothing OrElse box.TextLength = 0 Then Return
            Dim text As String = box.Text
            Using g As Graphics = box.CreateGraphics()
                For Each match As Match In wordPattern.Matches(text)
                    Dim state As Dictionary.SpellCheckWordError? = dict.Check(match.Value)
                    If Not state.HasValue Then Continue For
                    Dim args As New SpellCheckCustomPaintEventArgs With {.WordState = state.Value, .Word = match.Value}
                    RaiseEvent SpellCheckErrorPaint(Me, args)
                    Dim color As Color = MistakeColor
                    If args.WordState = Dictionary.SpellCheckWordError.CaseError Then color = CaseMistakeColor
                    If args.WordState = Dictionary.SpellCheckWordError.Ignore Then color = IgnoreColor
                    Underline(g, match.Index, match.Length, color)
                Next
            End Using
        End Sub

        Private Sub Underline(g As Graphics, start As Integer, length As Integer, color As Color)
            Dim first As Point = box.GetPositionFromCharIndex(start)
            Dim last As Point = box.GetPositionFromCharIndex(start + length - 1)
            If last.Y <> first.Y Then Return ' a word broken over two lines is left alone
            Dim lastWidth As Integer = TextRenderer.MeasureText(box.Text.Substring(start + length - 1, 1), box.Font, Size.Empty, TextFormatFlags.NoPadding).Width
            Dim y As Integer = first.Y + box.Font.Height - 1
            Dim points As New List(Of Point)
            For x As Integer = first.X To last.X + lastWidth Step 2
                points.Add(New Point(x, If((x - first.X) Mod 4 = 0, y, y - 2)))
            Next
            If points.Count < 2 Then Return
            Using pen As New Pen(color)
                g.DrawLines(pen, points.ToArray())
            End Using
        End Sub
    End Class

    Public Module SpellCheckFormExtension
        ''' <summary>Starts checking the box, with mistakes shown; Nothing uses the default dictionary.</summary>
        Public Sub EnableSpellCheck(textBox As TextBoxBase, dictionary As SpellCheckTextBox.Dictionary)
            Dim checker As New SpellCheckTextBox(textBox, dictionary)
            checker.ShowMistakes = True
        End Sub
    End Module
End Namespace

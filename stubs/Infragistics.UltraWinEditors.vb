' Stand-in for the Infragistics editor controls (Infragistics.Win.UltraWinEditors, .UltraWinMaskedEdit
' and the button and layout components of .Misc): text, numeric, combo, check and masked editors on
' the WinForms TextBox, ComboBox, CheckBox and MaskedTextBox, and UltraButton on Button.
Imports System.ComponentModel

Namespace Infragistics.Win.UltraWinEditors

    Public Class EditorButtonEventArgs
        Inherits EventArgs
        Private ReadOnly _key As String

        Public Sub New(ByVal key As String)
            _key = key
        End Sub

        ''' <summary>The key of the clicked editor button.</summary>
        Public ReadOnly Property Key As String
            Get
                Return _key
            End Get
        End Property
    End Class

    ''' <summary>Buttons shown at the right edge of an editor; a click raises EditorButtonClick.</summary>
    Public Class EditorButtonsCollection
        Private ReadOnly _editor As TextEditorControlBase

        Friend Sub New(ByVal editor As TextEditorControlBase)
            _editor = editor
        End Sub

        Public Sub Add(ByVal key As String)
            Dim button As New Button With {.Text = "...", .Dock = DockStyle.Right, .Width = 24, .Cursor = Cursors.Default}
            AddHandler button.Click, Sub(s, e) _editor.OnEditorButtonClick(New EditorButtonEventArgs(key))
            _editor.Controls.Add(button)
        End Sub
    End Class

    ''' <summary>A text box that knows when it is being edited and can carry editor buttons.</summary>
    Public Class TextEditorControlBase
        Inherits TextBox
        Implements ISupportInitialize
        Private ReadOnly _buttonsRight As EditorButtonsCollection

        Public Event AfterEnterEditMode As EventHandler
        Public Event EditorButtonClick As EventHandler(Of EditorButtonEventArgs)

        Public Sub New()
            _buttonsRight = New EditorButtonsCollection(Me)
        End Sub

        Public ReadOnly Property ButtonsRight As EditorButtonsCollection
            Get
                Return _buttonsRight
            End Get
        End Property

        ''' <summary>
        ''' True from when the editor (or one of its buttons) is entered until the focus moves to
        ''' another control of its form; a dialog it opens does not end it.
        ''' </summary>
        Public ReadOnly Property IsInEditMode As Boolean

        Protected Overrides Sub OnEnter(ByVal e As EventArgs)
            MyBase.OnEnter(e)
            _IsInEditMode = True
            RaiseEvent AfterEnterEditMode(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnLeave(ByVal e As EventArgs)
            MyBase.OnLeave(e)
            _IsInEditMode = False
        End Sub

        Friend Sub OnEditorButtonClick(ByVal e As EditorButtonEventArgs)
            RaiseEvent EditorButtonClick(Me, e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            Me.SuspendLayout()
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Me.ResumeLayout()
        End Sub
    End Class

    Public Class UltraTextEditor
        Inherits TextEditorControlBase
    End Class

    ''' <summary>A numeric text box whose Value is the number shown (0 when the text is not a number).</summary>
    Public Class UltraNumericEditor
        Inherits TextBox

        Public Event ValueChanged As EventHandler

        Public Sub New()
            Me.TextAlign = HorizontalAlignment.Right
            Me.Text = "0"
        End Sub

        Public Property Value As Object
            Get
                Dim number As Double
                If Double.TryParse(Me.Text, number) Then Return number
                Return 0
            End Get
            Set(ByVal value As Object)
                Me.Text = If(value Is Nothing OrElse IsDBNull(value), String.Empty, Convert.ToString(value))
            End Set
        End Property

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            RaiseEvent ValueChanged(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class UltraComboEditor
        Inherits ComboBox
    End Class

    Public Class UltraCheckEditor
        Inherits CheckBox
    End Class

End Namespace

Namespace Infragistics.Win.UltraWinMaskedEdit

    Public Class UltraMaskedEdit
        Inherits MaskedTextBox
    End Class

End Namespace

Namespace Infragistics.Win.Misc

    Public Class UltraButton
        Inherits Button
        Private _buttonStyle As UIElementButtonStyle

        ''' <summary>The default style draws a standard button; any other draws it flat.</summary>
        Public Property ButtonStyle As UIElementButtonStyle
            Get
                Return _buttonStyle
            End Get
            Set(ByVal value As UIElementButtonStyle)
                _buttonStyle = value
                Me.FlatStyle = If(value = UIElementButtonStyle.Default, FlatStyle.Standard, FlatStyle.Flat)
            End Set
        End Property

        ''' <summary>Whether the button lights up under the mouse.</summary>
        Public Property HotTracking As Boolean
            Get
                Return Me.FlatAppearance.MouseOverBackColor <> Color.Empty
            End Get
            Set(ByVal value As Boolean)
                Me.FlatAppearance.MouseOverBackColor = If(value, SystemColors.ControlLight, Color.Empty)
            End Set
        End Property
    End Class

    ''' <summary>Shows a control as a pop-up.</summary>
    Public Class UltraPopupControlContainer
        Inherits Component

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub
    End Class

    ''' <summary>Lays out the controls of a container.</summary>
    Public Class UltraGridBagLayoutManager
        Inherits Component

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub
    End Class

End Namespace

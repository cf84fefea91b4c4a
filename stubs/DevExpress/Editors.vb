' A plain stand-in for the DevExpress controls that the forms use, built on Windows Forms: only the
' types and members that the program calls. This file holds the editors: the token editor, the lookup
' and combo boxes, the rich-text editor and the repository items that configure them.

Imports System.ComponentModel
Imports DevExpress.Internal
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.ViewInfo

Namespace DevExpress.XtraEditors.Controls

    Public Enum BorderStyles
        [Default]
        NoBorder
        Simple
    End Enum

    Public Enum TextEditStyles
        Standard
    End Enum

    Public Enum ButtonPredefines
        Combo
    End Enum

    Public Class EditorButton
        Public Sub New(kind As ButtonPredefines)
            Me.Kind = kind
        End Sub

        Public ReadOnly Property Kind As ButtonPredefines
    End Class

    Public Class LookUpColumnInfo
        Public Sub New(fieldName As String, caption As String)
            Me.FieldName = fieldName
            Me.Caption = caption
        End Sub

        Public ReadOnly Property FieldName As String
        Public ReadOnly Property Caption As String
    End Class

End Namespace

Namespace DevExpress.XtraEditors.ViewInfo

    Public Class TokenEditTokenInfo
        Friend Sub New(token As TokenEditToken, bounds As Rectangle)
            Me.Token = token
            Me.Bounds = bounds
        End Sub

        Public ReadOnly Property Token As TokenEditToken
        Public ReadOnly Property Bounds As Rectangle
    End Class

    ''' <summary>What lies under a point of a token editor.</summary>
    Public Class TokenEditHitInfo
        Friend Sub New(hitPoint As Point, inEditorRect As Boolean, tokenInfo As TokenEditTokenInfo)
            Me.HitPoint = hitPoint
            Me.InEditorRect = inEditorRect
            Me.TokenInfo = tokenInfo
        End Sub

        Public ReadOnly Property HitPoint As Point
        Public ReadOnly Property InEditorRect As Boolean
        Public ReadOnly Property TokenInfo As TokenEditTokenInfo

        Public ReadOnly Property InToken As Boolean
            Get
                Return TokenInfo IsNot Nothing
            End Get
        End Property

        Public ReadOnly Property Token As TokenEditToken
            Get
                Return If(TokenInfo Is Nothing, Nothing, TokenInfo.Token)
            End Get
        End Property
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Repository

    ''' <summary>The settings of an editor, kept apart from the editor control.</summary>
    Public Class RepositoryItem
        Inherits Component
        Implements ISupportInitialize

        Public Property Name As String
        Public Property AutoHeight As Boolean = True
        Public Property BorderStyle As BorderStyles
        Public ReadOnly Property Appearance As New AppearanceObject

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class RepositoryItemHyperLinkEdit
        Inherits RepositoryItem

        Public Property Caption As String = ""
        Public Property LinkColor As Color = Color.Blue
    End Class

    Public Class RepositoryItemTokenEdit
        Inherits RepositoryItem

        Private ReadOnly _owner As TokenEdit
        Private _updating As Integer

        Friend Sub New(owner As TokenEdit)
            _owner = owner
        End Sub

        ''' <summary>Raised before a token leaves the editor; Cancel keeps it.</summary>
        Public Event TokenRemoving(sender As Object, e As TokenEditTokenRemovingEventArgs)

        Public ReadOnly Property Tokens As New TokenEditTokenCollection
        Public ReadOnly Property Separators As New List(Of String)
        Public Property MaxTokenCount As Integer
        Public Property PopupFilterMode As TokenEditPopupFilterMode
        Public Property ShowDropDown As Boolean = True
        Public Property AutoHeightMode As TokenEditAutoHeightMode
        Public Property MaxExpandLines As Integer
        Public Property MinRowCount As Integer

        Public Sub BeginUpdate()
            _updating += 1
        End Sub

        Public Sub EndUpdate()
            _updating = Math.Max(0, _updating - 1)
            If _updating = 0 Then _owner.RefreshTokens()
        End Sub

        Friend Function AllowsRemoving(token As TokenEditToken) As Boolean
            Dim e As New TokenEditTokenRemovingEventArgs(token)
            RaiseEvent TokenRemoving(_owner, e)
            Return Not e.Cancel
        End Function
    End Class

    Public Class RepositoryItemLookUpEdit
        Inherits RepositoryItem

        Private ReadOnly _owner As LookUpEdit
        Private _dataSource As Object
        Private _valueMember As String = ""
        Private _displayMember As String = ""

        Friend Sub New(owner As LookUpEdit)
            _owner = owner
        End Sub

        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                _dataSource = value
                _owner.Reload()
            End Set
        End Property

        Public Property ValueMember As String
            Get
                Return _valueMember
            End Get
            Set(value As String)
                _valueMember = value
                _owner.Reload()
            End Set
        End Property

        Public Property DisplayMember As String
            Get
                Return _displayMember
            End Get
            Set(value As String)
                _displayMember = value
                _owner.Reload()
            End Set
        End Property

        ''' <summary>
        ''' In this stub, Buttons, Columns, ShowHeader, ImmediatePopup, TextEditStyle,
        ''' AcceptEditorTextAsNewValue, AllowNullInput, NullText and PopupFilterMode are only
        ''' stored, and LookUpEdit reads none of them. In DevExpress, the popup shows the Columns
        ''' under a header, and NullText appears while the value is empty.
        ''' </summary>
        Public ReadOnly Property Buttons As New List(Of EditorButton)
        Public ReadOnly Property Columns As New List(Of LookUpColumnInfo)
        Public Property ShowHeader As Boolean = True
        Public Property ImmediatePopup As Boolean
        Public Property TextEditStyle As TextEditStyles
        Public Property AcceptEditorTextAsNewValue As DefaultBoolean
        Public Property AllowNullInput As DefaultBoolean
        Public Property NullText As String = ""
        Public Property PopupFilterMode As PopupFilterMode
    End Class

End Namespace

Namespace DevExpress.XtraEditors

    Public Enum PopupFilterMode
        [Default]
        StartsWith
    End Enum

    Public Enum TokenEditPopupFilterMode
        StartWith
        Contains
    End Enum

    ''' <summary>Expand (2) lets the editor grow to show its tokens, up to MaxExpandLines lines.</summary>
    Public Enum TokenEditAutoHeightMode
        [Default]
        Fixed
        Expand
    End Enum

    Public Class TokenEditToken
        Public Sub New(description As String, value As Object)
            Me.Description = description
            Me.Value = value
        End Sub

        Public ReadOnly Property Description As String
        Public ReadOnly Property Value As Object
    End Class

    Public Class TokenEditTokenCollection
        Inherits List(Of TokenEditToken)

        Public Sub AddToken(description As String, value As Object)
            Add(New TokenEditToken(description, value))
        End Sub
    End Class

    Public Class TokenEditTokenRemovedEventArgs
        Inherits EventArgs

        Public Sub New(token As TokenEditToken)
            Me.Token = token
        End Sub

        Public ReadOnly Property Token As TokenEditToken
    End Class

    Public Class TokenEditTokenRemovingEventArgs
        Inherits TokenEditTokenRemovedEventArgs

        Public Sub New(token As TokenEditToken)
            MyBase.New(token)
        End Sub

        Public Property Cancel As Boolean
    End Class

    ''' <summary>Picks tokens from Properties.Tokens: typing shows the matching ones, Enter, a click or a separator
    ''' adds one, the cross on a token removes it. EditValue is the picked tokens' values joined by commas.</summary>
    Public Class TokenEdit
        Inherits Control

        Private Const Cross As Integer = 14
        Private ReadOnly _values As New List(Of String)
        Private ReadOnly _input As New TextBox With {.BorderStyle = System.Windows.Forms.BorderStyle.None}
        Private ReadOnly _suggestions As New ListBox With {.Visible = False, .IntegralHeight = True}
        Private ReadOnly _chips As New List(Of TokenEditTokenInfo)
        Private _editValue As Object
        Private _designHeight As Integer
        Private _layingOut As Boolean

        Public Event EditValueChanged As EventHandler

        Public Sub New()
            Properties = New RepositoryItemTokenEdit(Me)
            Properties.Separators.Add(",")
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            BackColor = SystemColors.Window
            Controls.Add(_input)
            AddHandler _input.TextChanged, AddressOf OnInputChanged
            AddHandler _input.KeyDown, AddressOf OnInputKeyDown
            AddHandler _input.LostFocus, Sub() If Not _suggestions.Focused Then _suggestions.Visible = False
            AddHandler _suggestions.MouseClick, Sub() PickSuggestion()
        End Sub

        Public ReadOnly Property Properties As RepositoryItemTokenEdit

        Public Property EditValue As Object
            Get
                Return _editValue
            End Get
            Set(value As Object)
                If Equals(value, _editValue) Then Return
                _editValue = value
                _values.Clear()
                Dim text = Convert.ToString(value)
                _values.AddRange(text.Split(Properties.Separators.ToArray(), StringSplitOptions.RemoveEmptyEntries).Select(Function(v) v.Trim()).Where(Function(v) v <> ""))
                RefreshTokens()
                RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Function GetTokenList() As List(Of TokenEditToken)
            Return _values.Select(AddressOf Find).Where(Function(t) t IsNot Nothing).ToList()
        End Function

        Public Function CalcHitInfo(pt As Point) As TokenEditHitInfo
            Return New TokenEditHitInfo(pt, ClientRectangle.Contains(pt), _chips.FirstOrDefault(Function(c) c.Bounds.Contains(pt)))
        End Function

        Private Function Find(value As String) As TokenEditToken
            Return Properties.Tokens.FirstOrDefault(Function(t) Convert.ToString(t.Value) = value)
        End Function

        Private Function TokenFont() As Font
            Return If(Properties.Appearance.Font, Font)
        End Function

        ''' <summary>Lays the picked tokens out in lines, the typing box after the last one.</summary>
        Friend Sub RefreshTokens()
            If _layingOut Then Return
            _layingOut = True
            _chips.Clear()
            Dim font = TokenFont(), lineHeight = font.Height + 6
            Dim x = 3, y = 3
            For Each token In GetTokenList()
                Dim width = TextRenderer.MeasureText(token.Description, font).Width + Cross + 6
                If x > 3 AndAlso x + width > ClientSize.Width - 3 Then x = 3 : y += lineHeight
                _chips.Add(New TokenEditTokenInfo(token, New Rectangle(x, y, width, lineHeight - 3)))
                x += width + 3
            Next
            If x > 3 AndAlso x + 40 > ClientSize.Width - 3 Then x = 3 : y += lineHeight
            _input.Font = font
            _input.SetBounds(x, y + 2, Math.Max(10, ClientSize.Width - x - 3), font.Height)
            If Properties.AutoHeightMode = TokenEditAutoHeightMode.Expand Then
                Dim lines = y \ lineHeight + 1
                If Properties.MaxExpandLines > 0 Then lines = Math.Min(lines, Properties.MaxExpandLines)
                If _designHeight = 0 Then _designHeight = Height
                Height = Math.Max(_designHeight, lines * lineHeight + 4)
            End If
            _layingOut = False
            Invalidate()
        End Sub

        Private Sub SetValues()
            _editValue = String.Join(", ", _values)
            RefreshTokens()
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub

        Private Sub AddToken(token As TokenEditToken)
            _input.Text = ""
            _suggestions.Visible = False
            If Properties.MaxTokenCount > 0 AndAlso _values.Count >= Properties.MaxTokenCount Then Return
            _values.Add(Convert.ToString(token.Value))
            SetValues()
        End Sub

        Private Sub RemoveToken(token As TokenEditToken)
            If Not Properties.AllowsRemoving(token) Then Return
            _values.Remove(Convert.ToString(token.Value))
            SetValues()
        End Sub

        Private Function Matches(text As String) As List(Of TokenEditToken)
            Return Properties.Tokens.Where(Function(t) Not _values.Contains(Convert.ToString(t.Value)) AndAlso
                If(Properties.PopupFilterMode = TokenEditPopupFilterMode.Contains,
                   t.Description.IndexOf(text, StringComparison.CurrentCultureIgnoreCase) >= 0,
                   t.Description.StartsWith(text, StringComparison.CurrentCultureIgnoreCase))).ToList()
        End Function

        Private Sub OnInputChanged(sender As Object, e As EventArgs)
            Dim text = _input.Text
            Dim separator = Properties.Separators.FirstOrDefault(Function(s) text.EndsWith(s))
            If separator IsNot Nothing Then
                Dim exact = Matches(text.Substring(0, text.Length - separator.Length).Trim()).FirstOrDefault(Function(t) String.Equals(t.Description, text.Substring(0, text.Length - separator.Length).Trim(), StringComparison.CurrentCultureIgnoreCase))
                If exact IsNot Nothing Then AddToken(exact) Else _input.Text = text.Substring(0, text.Length - separator.Length)
                Return
            End If
            ShowSuggestions(text.Trim())
        End Sub

        Private Sub ShowSuggestions(text As String)
            Dim form = FindForm()
            Dim found = If(text = "", New List(Of TokenEditToken), Matches(text))
            If form Is Nothing OrElse Not Properties.ShowDropDown OrElse found.Count = 0 Then
                _suggestions.Visible = False
                Return
            End If
            If _suggestions.Parent IsNot form Then form.Controls.Add(_suggestions)
            _suggestions.Font = TokenFont()
            _suggestions.DataSource = found
            _suggestions.DisplayMember = "Description"
            Dim place = form.PointToClient(PointToScreen(New Point(0, Height)))
            _suggestions.SetBounds(place.X, place.Y, Width, Math.Min(8, found.Count) * _suggestions.ItemHeight + 6)
            _suggestions.Visible = True
            _suggestions.BringToFront()
        End Sub

        Private Sub PickSuggestion()
            Dim token = TryCast(_suggestions.SelectedItem, TokenEditToken)
            If token IsNot Nothing Then AddToken(token)
            _input.Focus()
        End Sub

        Private Sub OnInputKeyDown(sender As Object, e As KeyEventArgs)
            Select Case e.KeyCode
                Case Keys.Down, Keys.Up
                    If _suggestions.Visible AndAlso _suggestions.Items.Count > 0 Then
                        _suggestions.SelectedIndex = Math.Max(0, Math.Min(_suggestions.Items.Count - 1, _suggestions.SelectedIndex + If(e.KeyCode = Keys.Down, 1, -1)))
                        e.Handled = True
                    End If
                Case Keys.Enter
                    If _suggestions.Visible Then PickSuggestion() : e.Handled = True : e.SuppressKeyPress = True
                Case Keys.Escape
                    _suggestions.Visible = False
                Case Keys.Back
                    If _input.Text = "" AndAlso _chips.Count > 0 Then RemoveToken(_chips.Last().Token)
            End Select
        End Sub

        Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            Dim chip = _chips.FirstOrDefault(Function(c) c.Bounds.Contains(e.Location))
            If chip IsNot Nothing AndAlso e.X >= chip.Bounds.Right - Cross Then RemoveToken(chip.Token) Else _input.Focus()
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            If Properties IsNot Nothing Then RefreshTokens()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim font = TokenFont()
            For Each chip In _chips
                Using back As New SolidBrush(Color.FromArgb(222, 232, 245))
                    e.Graphics.FillRectangle(back, chip.Bounds)
                End Using
                Dim textArea = New Rectangle(chip.Bounds.X + 3, chip.Bounds.Y, chip.Bounds.Width - Cross - 3, chip.Bounds.Height)
                TextRenderer.DrawText(e.Graphics, chip.Token.Description, font, textArea, ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.Left)
                Dim crossArea = New Rectangle(chip.Bounds.Right - Cross, chip.Bounds.Y, Cross, chip.Bounds.Height)
                TextRenderer.DrawText(e.Graphics, "×", font, crossArea, Color.DimGray, TextFormatFlags.VerticalCenter Or TextFormatFlags.HorizontalCenter)
            Next
            If Properties.BorderStyle <> BorderStyles.NoBorder Then ControlPaint.DrawBorder(e.Graphics, ClientRectangle, Color.DarkGray, ButtonBorderStyle.Solid)
        End Sub
    End Class

    ''' <summary>Picks a row of Properties.DataSource by its DisplayMember text; EditValue is that row's
    ''' ValueMember value.</summary>
    Public Class LookUpEdit
        Inherits ComboBox

        Private ReadOnly _values As New List(Of Object)
        Private _editValue As Object
        Private _loading As Boolean

        Public Event EditValueChanged As EventHandler

        ''' <summary>
        ''' Unlike the DevExpress lookup editor, which drops down a grid of the Columns, this stub
        ''' is a plain Windows Forms drop-down list. Only the DisplayMember text of a listed row can
        ''' be chosen, and typed text never becomes a new value.
        ''' </summary>
        Public Sub New()
            Properties = New RepositoryItemLookUpEdit(Me)
            DropDownStyle = ComboBoxStyle.DropDownList
        End Sub

        Public ReadOnly Property Properties As RepositoryItemLookUpEdit

        Public Property EditValue As Object
            Get
                Return _editValue
            End Get
            Set(value As Object)
                Dim changed = Not Equals(value, _editValue)
                _editValue = value
                ShowValue()
                If changed Then RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Friend Sub Reload()
            If Properties Is Nothing Then Return
            Dim rows = BoundList.Rows(Properties.DataSource)
            _loading = True
            BeginUpdate()
            Items.Clear()
            _values.Clear()
            For row = 0 To rows.Count - 1
                Items.Add(Convert.ToString(BoundList.Value(rows, row, Properties.DisplayMember)))
                _values.Add(BoundList.Value(rows, row, Properties.ValueMember))
            Next
            EndUpdate()
            _loading = False
            ShowValue()
        End Sub

        Private Sub ShowValue()
            _loading = True
            SelectedIndex = _values.FindIndex(Function(v) Convert.ToString(v) = Convert.ToString(_editValue) AndAlso _editValue IsNot Nothing)
            _loading = False
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If _loading OrElse SelectedIndex < 0 Then Return
            _editValue = _values(SelectedIndex)
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class ComboBoxEdit
        Inherits ComboBox
    End Class

End Namespace

Namespace DevExpress.XtraRichEdit

    Public Enum RichEditViewType
        Simple
    End Enum

    Public Enum DocumentLayoutUnit
        Document
        Pixel
    End Enum

    Public Class AutoCorrectOptions
        Public Property CorrectTwoInitialCapitals As Boolean
        Public Property UseSpellCheckerSuggestions As Boolean
    End Class

    Public Class RichEditControlOptions
        Public ReadOnly Property AutoCorrect As New AutoCorrectOptions
    End Class

    ''' <summary>A rich-text box; RtfText is its document as RTF (plain text is taken as it is).</summary>
    Public Class RichEditControl
        Inherits RichTextBox

        ''' <summary>
        ''' ActiveViewType, LayoutUnit and the AutoCorrect options are kept here but never read, so
        ''' setting them changes nothing. In DevExpress, they switch the document view, the layout
        ''' unit and autocorrection.
        ''' </summary>
        Public Property ActiveViewType As RichEditViewType
        Public Property LayoutUnit As DocumentLayoutUnit
        Public ReadOnly Property Options As New RichEditControlOptions

        Public Property RtfText As String
            Get
                Return Rtf
            End Get
            Set(value As String)
                If value IsNot Nothing AndAlso value.TrimStart().StartsWith("{\rtf") Then Rtf = value Else Text = value
            End Set
        End Property
    End Class

End Namespace

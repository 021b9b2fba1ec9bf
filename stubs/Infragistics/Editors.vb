' Stand-in for the Infragistics WinForms editors (Infragistics.Win.UltraWinEditors): text, check,
' option-set, combo, numeric, currency and date editors. Built on plain WinForms; only the members
' MARS calls.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing
Imports System.Globalization
Imports System.Windows.Forms

Namespace Infragistics.Win.UltraWinEditors

    ''' <summary>
    ''' Wraps plain WinForms controls in editors that read and write their contents through a
    ''' loosely typed Value and raise ValueChanged when it changes. An Appearance is applied to the
    ''' control when it is assigned. The option set and the combo hand their
    ''' ValueListItemsCollection a callback that rebuilds their radio buttons or list entries, and
    ''' each keeps the old Value checked or selected if an item still holds it. The combo and
    ''' numeric editors do their checks when the control is validated on leaving it: the combo
    ''' matches typed text to an item, and the numeric editor holds the number within its limits.
    ''' </summary>
    Public Enum NumericType
        [Integer]
        [Double]
        [Decimal]
    End Enum

    ''' <summary>Raised when an editor that is limited to its list is left holding text that no item shows.</summary>
    Public Class ValidationErrorEventArgs
        Inherits EventArgs

        Private ReadOnly _invalidText As String

        Friend Sub New(ByVal invalidText As String)
            _invalidText = invalidText
            RetainFocus = True
        End Sub

        Public ReadOnly Property InvalidText() As String
            Get
                Return _invalidText
            End Get
        End Property

        ''' <summary>True (the default) keeps the focus in the editor; False lets it go and clears the editor.</summary>
        Public Property RetainFocus() As Boolean
    End Class

    Public Class EditorButton
        Public Property Text() As String = ""
        Public Property Appearance() As Appearance
    End Class

    Public Class EditorButtonsCollection
        Inherits Collection(Of EditorButton)
    End Class

    ''' <summary>A text box whose Value is its text.</summary>
    Public Class UltraTextEditor
        Inherits TextBox
        Implements ISupportInitialize

        Private _appearance As Appearance
        ''' <summary>
        ''' The buttons are only collected and none is drawn on the box, unlike Infragistics, which
        ''' shows them at the editor's right edge.
        ''' </summary>
        Private ReadOnly _buttonsRight As New EditorButtonsCollection

        Public Event ValueChanged As EventHandler

        Public Property Appearance() As Appearance
            Get
                Return _appearance
            End Get
            Set(ByVal value As Appearance)
                _appearance = value
                If value IsNot Nothing Then value.ApplyTo(Me)
            End Set
        End Property

        Public ReadOnly Property ButtonsRight() As EditorButtonsCollection
            Get
                Return _buttonsRight
            End Get
        End Property

        ''' <summary>The text; Nothing or DBNull set empties it.</summary>
        Public Property Value() As Object
            Get
                Return Text
            End Get
            Set(ByVal value As Object)
                Text = If(value Is Nothing OrElse IsDBNull(value), "", value.ToString())
            End Set
        End Property

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            RaiseEvent ValueChanged(Me, EventArgs.Empty)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A check box whose CheckedValue is its Boolean check state.</summary>
    Public Class UltraCheckEditor
        Inherits CheckBox

        Private _appearance As Appearance

        Public Shadows Property Appearance() As Appearance
            Get
                Return _appearance
            End Get
            Set(ByVal value As Appearance)
                _appearance = value
                If value IsNot Nothing Then value.ApplyTo(Me)
            End Set
        End Property

        Public Property CheckedValue() As Object
            Get
                Return Checked
            End Get
            Set(ByVal value As Object)
                Checked = value IsNot Nothing AndAlso Not IsDBNull(value) AndAlso CBool(value)
            End Set
        End Property
    End Class

    ''' <summary>A set of radio buttons, one per item; Value is the checked item's DataValue (Nothing when none is).</summary>
    Public Class UltraOptionSet
        Inherits FlowLayoutPanel
        Implements ISupportInitialize

        Private ReadOnly _items As ValueListItemsCollection
        Private _appearance As Appearance
        Private _itemAppearance As Appearance
        Private _checkedIndex As Integer = -1
        Private _updating As Boolean

        Public Event ValueChanged As EventHandler

        Public Sub New()
            _items = New ValueListItemsCollection(AddressOf BuildButtons)
            FlowDirection = System.Windows.Forms.FlowDirection.TopDown
            WrapContents = True
        End Sub

        Public ReadOnly Property Items() As ValueListItemsCollection
            Get
                Return _items
            End Get
        End Property

        Public Property Value() As Object
            Get
                If _checkedIndex < 0 Then Return Nothing
                Return _items(_checkedIndex).DataValue
            End Get
            Set(ByVal value As Object)
                CheckIndex(_items.IndexOfValue(value))
            End Set
        End Property

        Public Property Appearance() As Appearance
            Get
                Return _appearance
            End Get
            Set(ByVal value As Appearance)
                _appearance = value
                If value IsNot Nothing Then value.ApplyTo(Me)
            End Set
        End Property

        Public Property ItemAppearance() As Appearance
            Get
                Return _itemAppearance
            End Get
            Set(ByVal value As Appearance)
                _itemAppearance = value
                For Each c As Control In Controls
                    If value IsNot Nothing Then value.ApplyTo(c)
                Next
            End Set
        End Property

        ''' <summary>None (what the designer sets) shows no border.</summary>
        Public Shadows Property BorderStyle() As UIElementBorderStyle

        Public Property ItemSpacingHorizontal() As Integer
        ''' <summary>
        ''' ItemSpacingVertical and TextIndentation are kept but play no part in the layout here,
        ''' whereas Infragistics spaces and indents the items by them; only ItemSpacingHorizontal
        ''' reaches the buttons, through their right margin.
        ''' </summary>
        Public Property ItemSpacingVertical() As Integer
        Public Property TextIndentation() As Integer

        Private Sub BuildButtons()
            Dim keep As Object = Value
            _updating = True
            Try
                Controls.Clear()
                For Each item As ValueListItem In _items
                    Dim rb As New RadioButton With {.Text = item.DisplayText, .Tag = item, .Margin = New Padding(0, 0, 4 + ItemSpacingHorizontal, 0)}
                    If _itemAppearance IsNot Nothing Then _itemAppearance.ApplyTo(rb)
                    If item.Appearance IsNot Nothing Then item.Appearance.ApplyTo(rb)
                    AddHandler rb.CheckedChanged, AddressOf Button_CheckedChanged
                    Controls.Add(rb)
                Next
            Finally
                _updating = False
            End Try
            _checkedIndex = -1
            CheckIndex(_items.IndexOfValue(keep))
        End Sub

        ''' <summary>
        ''' Items are as tall as the set's height shared among as many lines of text as fit; those
        ''' that do not fit in a column go on to the next, so a set too low for two lines lays its
        ''' items in a row. Each is as wide as its text and check circle.
        ''' </summary>
        Private Sub SizeItems()
            If Controls.Count = 0 Then Return
            Dim textHeight As Integer = Math.Max(1, TextRenderer.MeasureText("Ag", Font).Height)
            Dim rows As Integer = Math.Max(1, Math.Min(Controls.Count, ClientSize.Height \ textHeight))
            Dim h As Integer = Math.Max(textHeight, ClientSize.Height \ rows)
            For Each c As Control In Controls
                c.Size = New Size(TextRenderer.MeasureText(c.Text, c.Font).Width + 20, h)
            Next
        End Sub

        ''' <summary>Items are sized again before each layout, so the form's scaling does not widen them.</summary>
        Protected Overrides Sub OnLayout(ByVal levent As LayoutEventArgs)
            SizeItems()
            MyBase.OnLayout(levent)
        End Sub

        Private Sub CheckIndex(ByVal index As Integer)
            _updating = True
            Try
                For i As Integer = 0 To Controls.Count - 1
                    CType(Controls(i), RadioButton).Checked = (i = index)
                Next
            Finally
                _updating = False
            End Try
            SetCheckedIndex(index)
        End Sub

        Private Sub Button_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
            If _updating OrElse Not CType(sender, RadioButton).Checked Then Return
            SetCheckedIndex(Controls.IndexOf(CType(sender, Control)))
        End Sub

        Private Sub SetCheckedIndex(ByVal index As Integer)
            If index = _checkedIndex Then Return
            _checkedIndex = index
            RaiseEvent ValueChanged(Me, EventArgs.Empty)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>
    ''' A combo box over value-list items. Value is the selected item's DataValue, else the typed text,
    ''' else Nothing. With LimitToList, leaving it with text that no item shows raises ItemNotInList.
    ''' </summary>
    Public Class UltraComboEditor
        Inherits ComboBox
        Implements ISupportInitialize

        Private ReadOnly _items As ValueListItemsCollection
        Private _appearance As Appearance
        Private _lastValue As Object
        Private _syncing As Boolean
        Private _refusedText As String

        Public Event ValueChanged As EventHandler
        Public Event ItemNotInList As EventHandler(Of ValidationErrorEventArgs)

        Public Sub New()
            _items = New ValueListItemsCollection(AddressOf SyncItems)
            MyBase.DropDownStyle = ComboBoxStyle.DropDown
        End Sub

        Public Shadows ReadOnly Property Items() As ValueListItemsCollection
            Get
                Return _items
            End Get
        End Property

        Public Shadows Property SelectedItem() As Object
            Get
                If SelectedIndex < 0 Then Return Nothing
                Return _items(SelectedIndex)
            End Get
            Set(ByVal value As Object)
                If TypeOf value Is ValueListItem Then
                    SelectedIndex = _items.IndexOf(CType(value, ValueListItem))
                Else
                    Me.Value = value
                End If
            End Set
        End Property

        Public Property Value() As Object
            Get
                If _items Is Nothing Then Return Nothing
                If SelectedIndex >= 0 Then Return _items(SelectedIndex).DataValue
                If Text <> "" Then Return Text
                Return Nothing
            End Get
            Set(ByVal value As Object)
                Dim index As Integer = _items.IndexOfValue(value)
                If index >= 0 Then
                    SelectedIndex = index
                Else
                    SelectedIndex = -1
                    Text = If(value Is Nothing OrElse IsDBNull(value) OrElse MyBase.DropDownStyle = ComboBoxStyle.DropDownList, "", value.ToString())
                End If
                CheckValueChanged()
            End Set
        End Property

        ''' <summary>DropDown (what the designer sets): text may be typed as well as chosen.</summary>
        Public Shadows Property DropDownStyle() As DropDownStyle

        Public Property LimitToList() As Boolean

        Public Property Appearance() As Appearance
            Get
                Return _appearance
            End Get
            Set(ByVal value As Appearance)
                _appearance = value
                If value IsNot Nothing Then value.ApplyTo(Me)
            End Set
        End Property

        ''' <summary>
        ''' Kept only: unlike ItemAppearance on the option set, it is never applied to the list
        ''' entries.
        ''' </summary>
        Public Property ItemAppearance() As Appearance

        ''' <summary>Typed text is completed from the items' text.</summary>
        Public Property AutoComplete() As Boolean
            Get
                Return AutoCompleteMode <> AutoCompleteMode.None
            End Get
            Set(ByVal value As Boolean)
                AutoCompleteSource = AutoCompleteSource.ListItems
                AutoCompleteMode = If(value, AutoCompleteMode.Append, AutoCompleteMode.None)
            End Set
        End Property

        ''' <summary>
        ''' Kept only; the combo's text selection does not depend on it.
        ''' </summary>
        Public Property HideSelection() As Boolean = True

        Public Property DropDownListWidth() As Integer
            Get
                Return DropDownWidth
            End Get
            Set(ByVal value As Integer)
                If value > 0 Then DropDownWidth = value
            End Set
        End Property

        Private Sub SyncItems()
            Dim selected As Object = If(SelectedIndex >= 0 AndAlso SelectedIndex < MyBase.Items.Count, MyBase.Items(SelectedIndex), Nothing)
            _syncing = True
            Try
                MyBase.Items.Clear()
                For Each item As ValueListItem In _items
                    MyBase.Items.Add(item)
                Next
                If selected IsNot Nothing Then SelectedIndex = MyBase.Items.IndexOf(selected)
            Finally
                _syncing = False
            End Try
            CheckValueChanged()
        End Sub

        Private Sub CheckValueChanged()
            If _syncing OrElse _items Is Nothing Then Return
            Dim v As Object = Value
            If ValueListItemsCollection.ValuesEqual(v, _lastValue) AndAlso (v Is Nothing OrElse _lastValue Is Nothing OrElse v.GetType() Is _lastValue.GetType()) Then Return
            _lastValue = v
            RaiseEvent ValueChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            CheckValueChanged()
        End Sub

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            _refusedText = Nothing
            CheckValueChanged()
        End Sub

        Protected Overrides Sub OnValidating(ByVal e As CancelEventArgs)
            MyBase.OnValidating(e)
            ' Only a combo being left is checked; closing the form validates every control.
            If Not ContainsFocus Then Return
            If SelectedIndex >= 0 AndAlso Text = _items(SelectedIndex).DisplayText Then Return
            For i As Integer = 0 To _items.Count - 1
                If String.Equals(_items(i).DisplayText, Text, StringComparison.CurrentCultureIgnoreCase) Then
                    SelectedIndex = i
                    Return
                End If
            Next
            If Not LimitToList Then Return
            ' Refused once already: the focus stays without asking again.
            If _refusedText IsNot Nothing AndAlso _refusedText = Text Then
                e.Cancel = True
                Return
            End If
            Dim args As New ValidationErrorEventArgs(Text)
            RaiseEvent ItemNotInList(Me, args)
            If args.RetainFocus Then
                e.Cancel = True
                _refusedText = Text
            Else
                Value = Nothing
            End If
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>
    ''' A text box for a number. Value is typed by NumericType (Integer, Double or Decimal); an empty box
    ''' is DBNull when Nullable, else 0. Leaving the box keeps the number within MinValue and MaxValue.
    ''' </summary>
    Public Class UltraNumericEditor
        Inherits TextBox
        Implements ISupportInitialize

        Private _appearance As Appearance

        Public Event ValueChanged As EventHandler

        Public Property NumericType() As NumericType
        Public Property Nullable() As Boolean
        Public Property MinValue() As Object
        Public Property MaxValue() As Object
        ''' <summary>
        ''' MaskInput, FormatString, MaskDisplayMode, PromptChar and AlwaysInEditMode are only
        ''' stored, so no mask limits or formats the text here, unlike Infragistics, where the input
        ''' mask governs what is typed and how the value is shown. Here only the key filter below
        ''' and the clamping on leaving the box apply.
        ''' </summary>
        Public Property MaskInput() As String = ""
        Public Property FormatString() As String = ""
        Public Property MaskDisplayMode() As UltraWinMaskedEdit.MaskMode
        Public Property PromptChar() As Char = "_"c
        Public Property AlwaysInEditMode() As Boolean

        Public Property Appearance() As Appearance
            Get
                Return _appearance
            End Get
            Set(ByVal value As Appearance)
                _appearance = value
                If value IsNot Nothing Then value.ApplyTo(Me)
            End Set
        End Property

        Public Property Value() As Object
            Get
                Dim d As Decimal
                If Not Decimal.TryParse(Text.Trim(), NumberStyles.Currency, CultureInfo.CurrentCulture, d) Then
                    If Nullable Then Return DBNull.Value
                    d = 0
                End If
                Select Case NumericType
                    Case NumericType.Integer : Return CInt(Math.Round(d))
                    Case NumericType.Double : Return CDbl(d)
                    Case Else : Return d
                End Select
            End Get
            Set(ByVal value As Object)
                If value Is Nothing OrElse IsDBNull(value) OrElse value.ToString().Trim() = "" Then
                    Text = If(Nullable, "", "0")
                Else
                    Text = CDec(value).ToString(CultureInfo.CurrentCulture)
                End If
            End Set
        End Property

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            RaiseEvent ValueChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            Dim sep As String = CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
            If Not (Char.IsControl(e.KeyChar) OrElse Char.IsDigit(e.KeyChar) OrElse e.KeyChar = "-"c _
                    OrElse (NumericType <> NumericType.Integer AndAlso sep.Contains(e.KeyChar))) Then e.Handled = True
            MyBase.OnKeyPress(e)
        End Sub

        Protected Overrides Sub OnValidating(ByVal e As CancelEventArgs)
            MyBase.OnValidating(e)
            Dim v As Object = Value
            If IsDBNull(v) Then
                Text = ""
                Return
            End If
            Dim d As Decimal = CDec(v)
            If MinValue IsNot Nothing AndAlso d < CDec(MinValue) Then d = CDec(MinValue)
            If MaxValue IsNot Nothing AndAlso d > CDec(MaxValue) Then d = CDec(MaxValue)
            If d <> CDec(v) OrElse Text.Trim() = "" Then Value = d
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        ''' <summary>A box that may not be empty starts at 0.</summary>
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If Not Nullable AndAlso Text = "" Then Text = "0"
        End Sub
    End Class

    ''' <summary>A numeric editor whose Value is a Decimal amount.</summary>
    Public Class UltraCurrencyEditor
        Inherits UltraNumericEditor

        Public Sub New()
            NumericType = NumericType.Decimal
        End Sub
    End Class

    ''' <summary>A date editor: the date chooser of the calendar combo, with a read-only switch.</summary>
    Public Class UltraDateTimeEditor
        Inherits UltraWinSchedule.UltraCalendarCombo

        ''' <summary>
        ''' Both settings are stored and change nothing about the date chooser here.
        ''' </summary>
        Public Property DropDownButtonDisplayStyle() As ButtonDisplayStyle
        Public Property MaskDisplayMode() As UltraWinMaskedEdit.MaskMode

        ''' <summary>A read-only editor shows its date and takes no input.</summary>
        Public Property [ReadOnly]() As Boolean
            Get
                Return Not Enabled
            End Get
            Set(ByVal value As Boolean)
                Enabled = Not value
            End Set
        End Property
    End Class

End Namespace

' Stand-in for the Infragistics WinForms controls: the calendar combo, a date chooser
' (Infragistics.Win.UltraWinSchedule). Built on the plain WinForms DateTimePicker; only the members
' MARS calls.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace Infragistics.Win.UltraWinSchedule.CalendarCombo

    ''' <summary>A button of the calendar drop-down (kept with the combo).</summary>
    Public Class DateButton
    End Class

    Public Class DateButtonsCollection
        Inherits Collection(Of DateButton)
    End Class

End Namespace

Namespace Infragistics.Win.UltraWinSchedule

    ''' <summary>The look shared by calendar combos (kept).</summary>
    Public Class UltraCalendarLook
        Inherits Component

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub
    End Class

    ''' <summary>
    ''' A date chooser that may be empty. Value is a Date (the day, without time) or DBNull.Value when
    ''' empty; it takes a Date, a date string, or Nothing / DBNull / "" to empty it. Delete or Backspace
    ''' empties it; choosing a day, or a digit or arrow key in an empty one, fills it. ValueChanged is raised for each change, empty included.
    ''' </summary>
    Public Class UltraCalendarCombo
        Inherits DateTimePicker
        Implements ISupportInitialize

        Private _isNull As Boolean = True
        Private _updating As Boolean
        Private _appearance As Appearance
        Private _nullDateLabel As String = ""
        Private ReadOnly _dateButtons As New CalendarCombo.DateButtonsCollection

        Public Sub New()
            ShowFormat()
        End Sub

        Public Shadows Property Value() As Object
            Get
                If _isNull Then Return DBNull.Value
                Return MyBase.Value.Date
            End Get
            Set(ByVal value As Object)
                Dim empty As Boolean = value Is Nothing OrElse IsDBNull(value) OrElse (TypeOf value Is String AndAlso CStr(value).Trim() = "")
                Dim d As Date
                If Not empty Then
                    d = CDate(value).Date
                    If d < MinDate Then d = MinDate.Date
                    If d > MaxDate Then d = MaxDate.Date
                End If
                Dim changed As Boolean = empty <> _isNull OrElse (Not empty AndAlso d <> MyBase.Value.Date)
                _updating = True
                Try
                    _isNull = empty
                    If Not empty Then MyBase.Value = d
                    ShowFormat()
                Finally
                    _updating = False
                End Try
                If changed Then MyBase.OnValueChanged(EventArgs.Empty)
            End Set
        End Property

        ''' <summary>The date as shown, or "" when empty.</summary>
        Public Overrides Property Text() As String
            Get
                If _isNull Then Return ""
                Return MyBase.Text
            End Get
            Set(ByVal value As String)
                Me.Value = value
            End Set
        End Property

        ''' <summary>The text shown while the combo is empty.</summary>
        Public Property NullDateLabel() As String
            Get
                Return _nullDateLabel
            End Get
            Set(ByVal value As String)
                _nullDateLabel = If(value, "")
                ShowFormat()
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

        Public Property CalendarLook() As UltraCalendarLook

        Public ReadOnly Property DateButtons() As CalendarCombo.DateButtonsCollection
            Get
                Return _dateButtons
            End Get
        End Property

        Public Property NonAutoSizeHeight() As Integer

        Private Sub ShowFormat()
            Dim hadFocus As Boolean = Focused
            If _isNull Then
                Format = DateTimePickerFormat.Custom
                CustomFormat = If(_nullDateLabel = "", " ", "'" & _nullDateLabel.Replace("'", "") & "'")
            Else
                Format = DateTimePickerFormat.Short
            End If
            ' A new format may rebuild the control's window, which loses the focus.
            If hadFocus AndAlso Not Focused Then Focus()
        End Sub

        Protected Overrides Sub OnValueChanged(ByVal eventargs As EventArgs)
            If _updating Then Return
            ' A day chosen by the user fills an empty combo.
            If _isNull Then
                _isNull = False
                ShowFormat()
            End If
            MyBase.OnValueChanged(eventargs)
        End Sub

        Protected Overrides Sub OnCloseUp(ByVal eventargs As EventArgs)
            MyBase.OnCloseUp(eventargs)
            If _isNull Then Value = MyBase.Value
        End Sub

        ''' <summary>Delete or Backspace empties the combo; a digit or arrow key in an empty one starts from today.</summary>
        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            If e.KeyCode = Keys.Delete OrElse e.KeyCode = Keys.Back Then
                Value = DBNull.Value
                e.Handled = True
            ElseIf _isNull AndAlso (e.KeyCode = Keys.Up OrElse e.KeyCode = Keys.Down OrElse (e.KeyCode >= Keys.D0 AndAlso e.KeyCode <= Keys.D9) OrElse (e.KeyCode >= Keys.NumPad0 AndAlso e.KeyCode <= Keys.NumPad9)) Then
                Value = Date.Today
            End If
            MyBase.OnKeyDown(e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

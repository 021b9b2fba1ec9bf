' Stand-in for the Infragistics WinForms controls: the button, label and group box
' (Infragistics.Win.Misc) and the progress bar (Infragistics.Win.UltraWinProgressBar).
' Built on plain WinForms; only the members MARS calls.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace Infragistics.Win.Misc

    Public Class UltraButton
        Inherits Button

        Private _appearance As Appearance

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
        ''' Only stored here: OnPaint always draws a standard WinForms button, whereas Infragistics
        ''' uses the button style to choose how the button is drawn.
        ''' </summary>
        Public Property ButtonStyle() As UIElementButtonStyle

        Private _pressed As Boolean

        ''' <summary>
        ''' Draws the button with its text on one line centred, so that a caption taller than the
        ''' button's inner margin still shows.
        ''' </summary>
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim r As Rectangle = ClientRectangle
            ControlPaint.DrawButton(e.Graphics, r, If(Not Enabled, ButtonState.Inactive, If(_pressed, ButtonState.Pushed, ButtonState.Normal)))
            If BackColor <> SystemColors.Control AndAlso BackColor <> Color.Transparent Then
                Using b As New SolidBrush(BackColor)
                    e.Graphics.FillRectangle(b, Rectangle.Inflate(r, -2, -2))
                End Using
            End If
            If _pressed Then r.Offset(1, 1)
            TextRenderer.DrawText(e.Graphics, Text, Font, r, If(Enabled, ForeColor, SystemColors.GrayText),
                TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine)
            If Focused AndAlso ShowFocusCues Then ControlPaint.DrawFocusRectangle(e.Graphics, Rectangle.Inflate(ClientRectangle, -3, -3))
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            If e.Button = MouseButtons.Left Then
                _pressed = True
                Invalidate()
            End If
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            _pressed = False
            Invalidate()
            MyBase.OnMouseUp(e)
        End Sub

        Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
            _pressed = False
            Invalidate()
            MyBase.OnMouseLeave(e)
        End Sub
    End Class

    Public Class UltraLabel
        Inherits Label

        Private _appearance As Appearance

        Public Property Appearance() As Appearance
            Get
                Return _appearance
            End Get
            Set(ByVal value As Appearance)
                _appearance = value
                If value IsNot Nothing Then value.ApplyTo(Me)
            End Set
        End Property

        Public Property BorderStyleInner() As UIElementBorderStyle

        Private _borderStyleOuter As UIElementBorderStyle

        ''' <summary>A border other than None or Default shows as the label's sunken border.</summary>
        Public Property BorderStyleOuter() As UIElementBorderStyle
            Get
                Return _borderStyleOuter
            End Get
            Set(ByVal value As UIElementBorderStyle)
                _borderStyleOuter = value
                BorderStyle = If(value = UIElementBorderStyle.None OrElse value = UIElementBorderStyle.Default, System.Windows.Forms.BorderStyle.None, System.Windows.Forms.BorderStyle.Fixed3D)
            End Set
        End Property

        Public Property InnerBorderPadding() As Size
            Get
                Return New Size(Padding.Left, Padding.Top)
            End Get
            Set(ByVal value As Size)
                Padding = New Padding(value.Width, value.Height, value.Width, value.Height)
            End Set
        End Property
    End Class

    Public Class UltraGroupBox
        Inherits GroupBox
        Implements ISupportInitialize

        Public Property SupportThemes() As Boolean = True

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

Namespace Infragistics.Win.UltraWinProgressBar

    Public Class UltraProgressBar
        Inherits ProgressBar

        Private _appearance As Appearance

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
        ''' FillAppearance and BorderStyle are only stored in this stub and change nothing on
        ''' screen, while Infragistics applies them to the bar's fill and border.
        ''' </summary>
        Public Property FillAppearance() As Appearance
        Public Property BorderStyle() As UIElementBorderStyle
        Public Property TextVisible() As Boolean = True
    End Class

End Namespace

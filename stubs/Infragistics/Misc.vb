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

        Public Property ButtonStyle() As UIElementButtonStyle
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

        Public Property BorderStyleOuter() As UIElementBorderStyle
            Get
                Return If(BorderStyle = System.Windows.Forms.BorderStyle.None, UIElementBorderStyle.None, UIElementBorderStyle.Inset)
            End Get
            Set(ByVal value As UIElementBorderStyle)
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

        Public Property FillAppearance() As Appearance
        Public Property BorderStyle() As UIElementBorderStyle
        Public Property TextVisible() As Boolean = True
    End Class

End Namespace

' Stand-in for the Infragistics WinForms controls (namespace Infragistics.Win): appearances, value-list
' items and the shared enumerations. Built on plain WinForms; only the members MARS calls.
Imports System.Collections.ObjectModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace Infragistics.Win

    Public Enum DefaultableBoolean
        [Default]
        [True]
        [False]
    End Enum

    Public Enum HAlign
        [Default]
        Center
        Right
    End Enum

    Public Enum Alpha
        [Default]
        Opaque
        Transparent
    End Enum

    Public Enum GradientAlignment
        [Default]
        Element
    End Enum

    Public Enum GradientStyle
        [Default]
        Vertical
    End Enum

    Public Enum UIElementBorderStyle
        [Default]
        None
        InsetSoft
    End Enum

    Public Enum UIElementButtonStyle
        [Default]
        Borderless
    End Enum

    Public Enum ButtonDisplayStyle
        Always
    End Enum

    Public Enum DropDownStyle
        [Default]
        DropDown
    End Enum

    ''' <summary>An integer setting that may be left at its default.</summary>
    Public Structure DefaultableInteger
        Private ReadOnly _value As Integer

        Public Sub New(ByVal value As Integer)
            _value = value
        End Sub

        Public ReadOnly Property Value() As Integer
            Get
                Return _value
            End Get
        End Property
    End Structure

    Public Class FontData
        Public Property BoldAsString() As String = ""
        Public Property SizeInPoints() As Single
    End Class

    ''' <summary>
    ''' Colours, font and alignment for an element. A control applies the settings that its plain
    ''' WinForms counterpart has when the appearance is assigned.
    ''' </summary>
    Public Class Appearance
        Public Property BackColor() As Color
        Public Property BackColor2() As Color
        Public Property BackGradientAlignment() As GradientAlignment
        Public Property BackGradientStyle() As GradientStyle
        Public Property BorderColor() As Color
        Public Property ForeColor() As Color
        Public Property TextHAlign() As HAlign
        Public Property ThemedElementAlpha() As Alpha
        Public ReadOnly Property FontData() As New FontData

        ''' <summary>The control's font with this appearance's size and weight, or Nothing when it sets neither.</summary>
        Friend Function FontFor(ByVal baseFont As Font) As Font
            Dim bold As Boolean = String.Equals(FontData.BoldAsString, "True", StringComparison.OrdinalIgnoreCase)
            If FontData.SizeInPoints <= 0 AndAlso Not bold Then Return Nothing
            Dim size As Single = If(FontData.SizeInPoints > 0, FontData.SizeInPoints, baseFont.SizeInPoints)
            Return New Font(baseFont.FontFamily, size, If(bold, baseFont.Style Or FontStyle.Bold, baseFont.Style))
        End Function

        Friend Sub ApplyTo(ByVal control As Control)
            If control Is Nothing Then Return
            If Not ForeColor.IsEmpty Then control.ForeColor = ForeColor
            If Not BackColor.IsEmpty Then
                Try
                    control.BackColor = BackColor
                Catch ex As ArgumentException
                    ' This control does not take a transparent background.
                End Try
            End If
            Dim f As Font = FontFor(control.Font)
            If f IsNot Nothing Then control.Font = f
            If TextHAlign <> HAlign.Default Then
                Dim h As HorizontalAlignment = If(TextHAlign = HAlign.Right, HorizontalAlignment.Right, If(TextHAlign = HAlign.Center, HorizontalAlignment.Center, HorizontalAlignment.Left))
                If TypeOf control Is TextBox Then
                    CType(control, TextBox).TextAlign = h
                ElseIf TypeOf control Is Label Then
                    CType(control, Label).TextAlign = If(h = HorizontalAlignment.Right, ContentAlignment.MiddleRight, If(h = HorizontalAlignment.Center, ContentAlignment.MiddleCenter, ContentAlignment.MiddleLeft))
                End If
            End If
        End Sub

        ''' <summary>Copies the settings into a grid cell style.</summary>
        Friend Sub ApplyTo(ByVal style As DataGridViewCellStyle, ByVal baseFont As Font)
            If Not ForeColor.IsEmpty Then style.ForeColor = ForeColor
            If Not BackColor.IsEmpty Then style.BackColor = BackColor
            Dim f As Font = FontFor(baseFont)
            If f IsNot Nothing Then style.Font = f
            Select Case TextHAlign
                Case HAlign.Right : style.Alignment = DataGridViewContentAlignment.MiddleRight
                Case HAlign.Center : style.Alignment = DataGridViewContentAlignment.MiddleCenter
            End Select
        End Sub
    End Class

    ''' <summary>One entry of an option set or combo editor: the value kept and the text shown.</summary>
    Public Class ValueListItem
        Private _displayText As String

        Public Sub New()
        End Sub

        Public Sub New(ByVal dataValue As Object, ByVal displayText As String)
            Me.DataValue = dataValue
            _displayText = displayText
        End Sub

        Public Property DataValue() As Object
        Public Property Appearance() As Appearance

        ''' <summary>The text shown; when none was given, the value's own text.</summary>
        Public Property DisplayText() As String
            Get
                If _displayText IsNot Nothing Then Return _displayText
                If DataValue Is Nothing OrElse IsDBNull(DataValue) Then Return ""
                Return DataValue.ToString()
            End Get
            Set(ByVal value As String)
                _displayText = value
            End Set
        End Property

        Public Overrides Function ToString() As String
            Return DisplayText
        End Function
    End Class

    ''' <summary>The items of an option set or combo editor; the owner is told of every change.</summary>
    Public Class ValueListItemsCollection
        Inherits Collection(Of ValueListItem)

        Private ReadOnly _changed As Action

        Friend Sub New(ByVal changed As Action)
            _changed = changed
        End Sub

        Public Overloads Function Add(ByVal dataValue As Object, ByVal displayText As String) As ValueListItem
            Dim item As New ValueListItem(dataValue, displayText)
            Add(item)
            Return item
        End Function

        Public Sub AddRange(ByVal items() As ValueListItem)
            For Each item As ValueListItem In items
                Add(item)
            Next
        End Sub

        ''' <summary>The first item whose value equals the given one (compared the way VB compares values).</summary>
        Friend Function IndexOfValue(ByVal value As Object) As Integer
            For i As Integer = 0 To Count - 1
                If ValuesEqual(Me(i).DataValue, value) Then Return i
            Next
            Return -1
        End Function

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As ValueListItem)
            MyBase.InsertItem(index, item)
            _changed()
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index)
            _changed()
        End Sub

        Protected Overrides Sub SetItem(ByVal index As Integer, ByVal item As ValueListItem)
            MyBase.SetItem(index, item)
            _changed()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            _changed()
        End Sub

        ''' <summary>
        ''' Values are compared loosely, as VB's = does (1 equals CShort(1) and "1"); an empty value
        ''' (Nothing or DBNull) equals only another empty value.
        ''' </summary>
        Friend Shared Function ValuesEqual(ByVal a As Object, ByVal b As Object) As Boolean
            Dim aEmpty As Boolean = a Is Nothing OrElse IsDBNull(a)
            Dim bEmpty As Boolean = b Is Nothing OrElse IsDBNull(b)
            If aEmpty OrElse bEmpty Then Return aEmpty AndAlso bEmpty
            Try
                Return CBool(a = b)
            Catch ex As InvalidCastException
                Return False
            End Try
        End Function
    End Class

End Namespace

Namespace Infragistics.Win.UltraWinMaskedEdit

    Public Enum MaskMode
        Raw
        IncludeLiterals
    End Enum

End Namespace

' Provides a user control with first, previous, next and last buttons over a zero-based record
' position, showing it one-based as "n of m" in NavigatorBox. Button clicks move the index within
' 0 to Count - 1, refresh the display and enabled buttons, then raise OnNavigate. Setting Index
' from code refreshes the control but raises no event.
Imports System
Imports System.Windows.Forms

Public Class RecordNavigator
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Carries the new zero-based index, and fires only after a button click has actually changed
    ''' the position.
    ''' </summary>
    Public Event OnNavigate(ByVal RecordIdentifer As Integer)

    Private _RecordIndex As Integer

    Private _RecordCount As Integer

    ''' <summary>
    ''' The value is stored unchecked, so callers must keep it within 0 to Count - 1. Setting it
    ''' always refreshes the text and buttons.
    ''' </summary>
    Public Property Index() As Integer
        Get
            Return _RecordIndex
        End Get
        Set(ByVal Value As Integer)
            _RecordIndex = Value
            UpdateControl()
        End Set
    End Property

    ''' <summary>
    ''' Only a zero count resets the index and refreshes the display. For a nonzero count, set Index
    ''' afterwards to update the control.
    ''' </summary>
    Public Property Count() As Integer
        Get
            Return _RecordCount
        End Get
        Set(ByVal Value As Integer)
            _RecordCount = Value
            If _RecordCount = 0 Then
                _RecordIndex = 0
                UpdateControl()
            End If
        End Set
    End Property

    Private Sub NavigateButton_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles FirstRecordButton.Click, _
    PreviousRecordButton.Click, LastRecordButton.Click, NextRecordButton.Click

        ' With no records every button click is ignored.
        If _RecordCount = 0 Then Exit Sub

        ' Dispatches on the clicked button's Name, read through late binding, so renaming a button
        ' breaks its case.
        Dim NavButton As String = sender.Name.ToString

        ' Each case exits without refreshing or raising the event when already at that boundary.
        ' For example, with Count 5 at index 4, Next and Last do nothing.
        Select Case NavButton
            Case "FirstRecordButton"
                If _RecordIndex > 0 Then
                    _RecordIndex = 0
                Else
                    Exit Sub
                End If
            Case "PreviousRecordButton"
                If _RecordIndex > 0 Then
                    _RecordIndex -= 1
                Else
                    Exit Sub
                End If
            Case "NextRecordButton"
                If _RecordIndex < _RecordCount - 1 Then
                    _RecordIndex += 1
                Else
                    Exit Sub
                End If
            Case "LastRecordButton"
                If _RecordIndex < _RecordCount - 1 Then
                    _RecordIndex = _RecordCount - 1
                Else
                    Exit Sub
                End If
        End Select

        UpdateControl()

        DoNavigate()
    End Sub

    Private Sub UpdateControl()

        ' Converts to one-based display: index 2 of 5 records shows "3 of 5".
        If _RecordCount > 0 Then
            NavigatorBox.Text = _RecordIndex + 1 & " of " & _RecordCount
        Else
            NavigatorBox.Text = ""
        End If

        FirstRecordButton.Enabled = True
        PreviousRecordButton.Enabled = True
        NextRecordButton.Enabled = True
        LastRecordButton.Enabled = True

        ' With Count 0 the index is 0, which is at least -1, so all four buttons end up disabled.
        If _RecordIndex >= _RecordCount - 1 Then
            NextRecordButton.Enabled = False
            LastRecordButton.Enabled = False
        End If

        If _RecordIndex = 0 Then
            FirstRecordButton.Enabled = False
            PreviousRecordButton.Enabled = False
        End If

    End Sub

    Private Sub DoNavigate()
        RaiseEvent OnNavigate(_RecordIndex)
    End Sub
End Class

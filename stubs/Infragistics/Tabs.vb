' Stand-in for the Infragistics WinForms tab control (Infragistics.Win.UltraWinTabControl and the
' tab enumerations of Infragistics.Win.UltraWinTabs). Built on the plain WinForms TabControl; only
' the members MARS calls.
Imports System.Collections.Generic
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace Infragistics.Win.UltraWinTabs

    Public Enum TabOrientation
        [Default]
        LeftTop
    End Enum

    Public Enum TabLayoutStyle
        [Default]
        SingleRowFixed
    End Enum

    Public Enum TextOrientation
        [Default]
        Horizontal
    End Enum

End Namespace

Namespace Infragistics.Win.UltraWinTabControl

    Public Enum ViewStyle
        [Default]
        Standard
    End Enum

    ''' <summary>A tab: its key, its header text and the page it shows.</summary>
    Public Class UltraTab
        Private _text As String = ""
        Private _enabled As Boolean = True
        Private _tabPage As UltraTabPageControl
        Friend Owner As UltraTabControl

        Public Property Key() As String = ""
        Public Property FixedWidth() As Integer

        Public Property Text() As String
            Get
                Return _text
            End Get
            Set(ByVal value As String)
                _text = If(value, "")
                If _tabPage IsNot Nothing Then _tabPage.Text = _text
            End Set
        End Property

        Public Property TabPage() As UltraTabPageControl
            Get
                Return _tabPage
            End Get
            Set(ByVal value As UltraTabPageControl)
                _tabPage = value
                If value IsNot Nothing Then
                    value.Text = _text
                    value.Enabled = _enabled
                    If Owner IsNot Nothing Then Owner.AttachPage(Me)
                End If
            End Set
        End Property

        ''' <summary>A disabled tab cannot be chosen, and its page's controls are disabled.</summary>
        Public Property Enabled() As Boolean
            Get
                Return _enabled
            End Get
            Set(ByVal value As Boolean)
                _enabled = value
                If _tabPage IsNot Nothing Then _tabPage.Enabled = value
                If Owner IsNot Nothing Then Owner.Invalidate()
            End Set
        End Property
    End Class

    ''' <summary>The tabs in order, found by index or by key.</summary>
    Public Class UltraTabsCollection
        Inherits Collection(Of UltraTab)

        Private ReadOnly _owner As UltraTabControl

        Friend Sub New(ByVal owner As UltraTabControl)
            _owner = owner
        End Sub

        Default Public Overloads ReadOnly Property Item(ByVal key As String) As UltraTab
            Get
                For Each t As UltraTab In Me
                    If String.Equals(t.Key, key, StringComparison.OrdinalIgnoreCase) Then Return t
                Next
                Throw New KeyNotFoundException("No tab has the key '" & key & "'.")
            End Get
        End Property

        Public Sub AddRange(ByVal tabs() As UltraTab)
            For Each t As UltraTab In tabs
                Add(t)
            Next
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As UltraTab)
            MyBase.InsertItem(index, item)
            item.Owner = _owner
            _owner.AttachPage(item)
        End Sub
    End Class

    ''' <summary>The page of one tab.</summary>
    Public Class UltraTabPageControl
        Inherits TabPage
    End Class

    ''' <summary>Holds the controls shown on every page of a tab control.</summary>
    Public Class UltraTabSharedControlsPage
        Inherits Panel
    End Class

    Public Class ActiveTabChangedEventArgs
        Inherits EventArgs

        Private ReadOnly _tab As UltraTab
        Private ReadOnly _previous As UltraTab

        Friend Sub New(ByVal tab As UltraTab, ByVal previous As UltraTab)
            _tab = tab
            _previous = previous
        End Sub

        ''' <summary>The tab now active.</summary>
        Public ReadOnly Property Tab() As UltraTab
            Get
                Return _tab
            End Get
        End Property

        ''' <summary>The tab active before, or Nothing when this is the first activation.</summary>
        Public ReadOnly Property PreviousActiveTab() As UltraTab
            Get
                Return _previous
            End Get
        End Property
    End Class

    ''' <summary>
    ''' A tab control whose tabs are UltraTab objects found by key. A page added to Controls joins the
    ''' control when a tab names it, in the order of the tabs; the shared-controls page's controls are
    ''' moved onto whichever page is active. ActiveTabChanged is raised with the new and previous tab
    ''' (Nothing the first time); a disabled tab cannot be chosen.
    ''' </summary>
    Public Class UltraTabControl
        Inherits TabControl
        Implements ISupportInitialize

        Private ReadOnly _tabs As UltraTabsCollection
        Private ReadOnly _sharedControls As New List(Of Control)
        Private _lastTab As UltraTab
        Private _orientation As UltraWinTabs.TabOrientation
        Private _tabSize As Size

        Public Event ActiveTabChanged As EventHandler(Of ActiveTabChangedEventArgs)

        Public Sub New()
            _tabs = New UltraTabsCollection(Me)
            DrawMode = TabDrawMode.OwnerDrawFixed
        End Sub

        ''' <summary>Tab captions are drawn on one line, across the tab whatever side the tabs are on; a disabled tab's in grey.</summary>
        Protected Overrides Sub OnDrawItem(ByVal e As DrawItemEventArgs)
            If e.Index < 0 OrElse e.Index >= TabPages.Count Then Return
            Dim page As TabPage = TabPages(e.Index)
            Dim t As UltraTab = TabFor(page)
            Dim enabled As Boolean = t Is Nothing OrElse t.Enabled
            TextRenderer.DrawText(e.Graphics, page.Text, Font, e.Bounds, If(enabled, ForeColor, SystemColors.GrayText),
                TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine)
            MyBase.OnDrawItem(e)
        End Sub

        Public ReadOnly Property Tabs() As UltraTabsCollection
            Get
                Return _tabs
            End Get
        End Property

        Public Property ActiveTab() As UltraTab
            Get
                Return TabFor(SelectedTab)
            End Get
            Set(ByVal value As UltraTab)
                If value IsNot Nothing AndAlso value.TabPage IsNot Nothing Then SelectedTab = value.TabPage
                ' Without a handle the TabControl changes page without raising its event.
                SyncActiveTab()
            End Set
        End Property

        Public Property SharedControlsPage() As UltraTabSharedControlsPage

        Public ReadOnly Property SharedControls() As List(Of Control)
            Get
                Return _sharedControls
            End Get
        End Property

        ''' <summary>LeftTop puts the tabs down the left side.</summary>
        Public Property TabOrientation() As UltraWinTabs.TabOrientation
            Get
                Return _orientation
            End Get
            Set(ByVal value As UltraWinTabs.TabOrientation)
                _orientation = value
                Multiline = value = UltraWinTabs.TabOrientation.LeftTop
                Alignment = If(value = UltraWinTabs.TabOrientation.LeftTop, TabAlignment.Left, TabAlignment.Top)
            End Set
        End Property

        ''' <summary>A fixed tab size.</summary>
        Public Property TabSize() As Size
            Get
                Return _tabSize
            End Get
            Set(ByVal value As Size)
                _tabSize = value
                If value.Width > 0 AndAlso value.Height > 0 Then
                    SizeMode = TabSizeMode.Fixed
                    ItemSize = value
                End If
            End Set
        End Property

        Public Property TabPadding() As Size
            Get
                Return New Size(Padding.X, Padding.Y)
            End Get
            Set(ByVal value As Size)
                Padding = New Point(value.Width, value.Height)
            End Set
        End Property

        Public Property TabLayoutStyle() As UltraWinTabs.TabLayoutStyle
        Public Property TextOrientation() As UltraWinTabs.TextOrientation
        Public Property ViewStyle() As ViewStyle
        Public Property InterTabSpacing() As DefaultableInteger
        Public Property SpaceAfterTabs() As DefaultableInteger
        Public Property SpaceBeforeTabs() As DefaultableInteger
        Public Property MaxTabWidth() As Integer
        Public Property TabHeaderAreaAppearance() As Appearance
        Public Property TabListButtonAppearance() As Appearance

        Private Function TabFor(ByVal page As TabPage) As UltraTab
            If page Is Nothing OrElse _tabs Is Nothing Then Return Nothing
            For Each t As UltraTab In _tabs
                If t.TabPage Is page Then Return t
            Next
            Return Nothing
        End Function

        ''' <summary>Puts the tab's page on the control once both exist.</summary>
        Friend Sub AttachPage(ByVal tab As UltraTab)
            If tab.TabPage IsNot Nothing AndAlso Not TabPages.Contains(tab.TabPage) Then Controls.Add(tab.TabPage)
        End Sub

        Private Sub SyncActiveTab()
            Dim current As UltraTab = ActiveTab
            If current Is _lastTab Then Return
            Dim previous As UltraTab = _lastTab
            _lastTab = current
            MoveSharedControls()
            RaiseEvent ActiveTabChanged(Me, New ActiveTabChangedEventArgs(current, previous))
        End Sub

        Private Sub MoveSharedControls()
            Dim page As TabPage = SelectedTab
            If page Is Nothing Then Return
            Dim sharedList As New List(Of Control)(_sharedControls)
            If SharedControlsPage IsNot Nothing Then
                For Each c As Control In SharedControlsPage.Controls
                    If Not sharedList.Contains(c) Then sharedList.Add(c)
                Next
            End If
            For Each c As Control In sharedList
                If c.Parent IsNot page Then page.Controls.Add(c)
                c.BringToFront()
            Next
        End Sub

        Protected Overrides Function CreateControlsInstance() As Control.ControlCollection
            Return New PageCollection(Me)
        End Function

        Protected Overrides Sub OnSelecting(ByVal e As TabControlCancelEventArgs)
            Dim t As UltraTab = TabFor(e.TabPage)
            If t IsNot Nothing AndAlso Not t.Enabled Then e.Cancel = True
            MyBase.OnSelecting(e)
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            SyncActiveTab()
        End Sub

        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            MoveSharedControls()
        End Sub

        ''' <summary>
        ''' The pages take the control's scaled size before their own controls are scaled: their
        ''' layout waits until then, so anchored controls keep their distance from the page's edges.
        ''' </summary>
        Protected Overrides Sub ScaleCore(ByVal dx As Single, ByVal dy As Single)
            For Each page As TabPage In TabPages
                page.SuspendLayout()
            Next
            MyBase.ScaleCore(dx, dy)
            For Each page As TabPage In TabPages
                page.ResumeLayout()
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>
        ''' The control's children: the shared-controls page is kept aside, and a tab page waits until
        ''' a tab names it.
        ''' </summary>
        Private Class PageCollection
            Inherits TabControl.ControlCollection

            Private ReadOnly _owner As UltraTabControl

            Public Sub New(ByVal owner As UltraTabControl)
                MyBase.New(owner)
                _owner = owner
            End Sub

            Public Overrides Sub Add(ByVal value As Control)
                If TypeOf value Is UltraTabSharedControlsPage Then
                    _owner.SharedControlsPage = CType(value, UltraTabSharedControlsPage)
                    Return
                End If
                If TypeOf value Is UltraTabPageControl AndAlso _owner.TabFor(CType(value, TabPage)) Is Nothing Then Return
                MyBase.Add(value)
                _owner.SyncActiveTab()
            End Sub
        End Class
    End Class

End Namespace

' Stand-in for the DevComponents.DotNetBar control library: SuperTabControl (a strip of tab buttons plus
' the panel of the selected tab) and TabControl (the panel of the selected tab; no strip is drawn).
Namespace DevComponents.DotNetBar

    Public Class SuperTabStripSelectedTabChangedEventArgs
        Inherits EventArgs
    End Class

    ''' <summary>SuperTabControl.ControlBox; its boxes are never shown.</summary>
    Public Class ControlBox
        Inherits BaseItem
        Public ReadOnly Property CloseBox As New BaseItem
        Public ReadOnly Property MenuBox As New BaseItem
    End Class

    ''' <summary>A tab of a SuperTabControl: its view is the tab's button in the strip.</summary>
    Public Class SuperTabItem
        Inherits BaseItem

        Private _image As Image
        Private _attached As Control
        Friend Host As SuperTabControl

        Public Property GlobalItem As Boolean

        Public Property Image As Image
            Get
                Return _image
            End Get
            Set(value As Image)
                _image = value
                Refresh()
            End Set
        End Property

        Public Property AttachedControl As Control
            Get
                Return _attached
            End Get
            Set(value As Control)
                _attached = value
                Host?.ShowSelected()
            End Set
        End Property

        Protected Overrides Function CreateView() As Control
            Dim b = NewFlatButton()
            AddHandler b.Click, Sub() If Host IsNot Nothing Then Host.SelectedTab = Me
            Return b
        End Function

        Protected Overrides Sub UpdateView(v As Control)
            MyBase.UpdateView(v)
            DirectCast(v, Button).Image = _image
        End Sub

        Friend Overrides Function Measure() As Size
            Return MeasureImageText(Text, View.Font, _image)
        End Function
    End Class

    Public Class SuperTabControlPanel
        Inherits Panel

        Private _tab As SuperTabItem

        Public Property TabItem As SuperTabItem
            Get
                Return _tab
            End Get
            Set(value As SuperTabItem)
                _tab = value
                TryCast(Parent, SuperTabControl)?.ShowSelected()
            End Set
        End Property
    End Class

    ''' <summary>Tabs in a strip (down the left side for TabAlignment Left, else across the top) and,
    ''' beside it, only the SuperTabControlPanel of the selected tab. Selecting a tab by a click or in
    ''' code raises SelectedTabChanged (not between BeginInit and EndInit).</summary>
    Public Class SuperTabControl
        Inherits Panel
        Implements ISupportInitialize

        Private ReadOnly _strip As New Panel With {.Dock = DockStyle.Top, .Padding = New Padding(2), .BackColor = SystemColors.Control}
        Private _selected As SuperTabItem
        Private _pendingIndex As Integer = -1
        Private _initializing As Boolean
        Private _alignment As eTabStripAlignment = eTabStripAlignment.Top

        Public Event SelectedTabChanged As EventHandler(Of SuperTabStripSelectedTabChangedEventArgs)

        Public ReadOnly Property Tabs As New ItemCollection
        Public ReadOnly Property ControlBox As New ControlBox
        Public Property AntiAlias As Boolean
        Public Property ReorderTabsEnabled As Boolean
        Public Property TabStyle As eSuperTabStyle
        Public Property TabFont As Font
        Public Property SelectedTabFont As Font

        Public Sub New()
            AddHandler _strip.Layout, AddressOf LayoutStrip
            Controls.Add(_strip)
            Tabs.Changed = AddressOf OnTabsChanged
        End Sub

        Public Property TabAlignment As eTabStripAlignment
            Get
                Return _alignment
            End Get
            Set(value As eTabStripAlignment)
                _alignment = value
                _strip.Dock = If(value = eTabStripAlignment.Left, DockStyle.Left, DockStyle.Top)
                _strip.PerformLayout()
            End Set
        End Property

        Public Property SelectedTab As SuperTabItem
            Get
                Return _selected
            End Get
            Set(value As SuperTabItem)
                If value Is _selected Then Return
                _selected = value
                ShowSelected()
                If Not _initializing Then RaiseEvent SelectedTabChanged(Me, New SuperTabStripSelectedTabChangedEventArgs)
            End Set
        End Property

        ''' <summary>An index beyond the tabs so far is kept until that tab is added.</summary>
        Public Property SelectedTabIndex As Integer
            Get
                Return Tabs.IndexOf(_selected)
            End Get
            Set(value As Integer)
                _pendingIndex = value
                If value >= 0 AndAlso value < Tabs.Count Then
                    _pendingIndex = -1
                    SelectedTab = TryCast(Tabs(value), SuperTabItem)
                End If
            End Set
        End Property

        Private Sub OnTabsChanged()
            For Each t In Tabs.OfType(Of SuperTabItem)()
                t.Host = Me
            Next
            Attach(_strip, Tabs)
            If _pendingIndex >= 0 AndAlso _pendingIndex < Tabs.Count Then
                SelectedTabIndex = _pendingIndex
            ElseIf _selected Is Nothing OrElse Not Tabs.Contains(_selected) Then
                SelectedTab = Tabs.OfType(Of SuperTabItem)().FirstOrDefault()
            End If
            ShowSelected()
        End Sub

        ''' <summary>Marks the selected tab's button and shows only its panel.</summary>
        Friend Sub ShowSelected()
            For Each t In Tabs.OfType(Of SuperTabItem)()
                t.View.BackColor = If(t Is _selected, SystemColors.Window, _strip.BackColor)
                If TabFont IsNot Nothing Then t.View.Font = TabFont
            Next
            For Each c As Control In Controls
                Dim p = TryCast(c, SuperTabControlPanel)
                If p IsNot Nothing Then p.Visible = _selected IsNot Nothing AndAlso (p.TabItem Is _selected OrElse _selected.AttachedControl Is p)
            Next
            _strip.PerformLayout()
        End Sub

        Private Sub LayoutStrip(sender As Object, e As LayoutEventArgs)
            Dim vertical = _alignment = eTabStripAlignment.Left
            Dim w = 0, h = 0
            For Each t In Tabs
                If Not t.Visible Then Continue For
                Dim sz = t.Measure()
                w = Math.Max(w, sz.Width)
                h = Math.Max(h, sz.Height)
            Next
            If vertical Then _strip.Width = w + _strip.Padding.Horizontal Else _strip.Height = h + _strip.Padding.Vertical
            Arrange(_strip, Tabs, vertical, 2)
        End Sub

        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            If e.Control IsNot _strip Then _strip.SendToBack() ' docked first, so panels fill the rest
            ShowSelected()
        End Sub

        Private Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initializing = True
        End Sub

        Private Sub EndInit() Implements ISupportInitialize.EndInit
            _initializing = False
            ShowSelected()
        End Sub
    End Class

    ''' <summary>A tab of a TabControl.</summary>
    Public Class TabItem
        Inherits BaseItem

        Private _attached As Control

        Public Sub New(container As IContainer)
            container?.Add(Me)
        End Sub

        Public Property AttachedControl As Control
            Get
                Return _attached
            End Get
            Set(value As Control)
                _attached = value
                TryCast(value?.Parent, TabControl)?.ShowSelected()
            End Set
        End Property
    End Class

    Public Class TabControlPanel
        Inherits Panel

        Private _tab As TabItem

        Public ReadOnly Property Style As New ItemStyle

        Public Property TabItem As TabItem
            Get
                Return _tab
            End Get
            Set(value As TabItem)
                _tab = value
                TryCast(Parent, TabControl)?.ShowSelected()
            End Set
        End Property
    End Class

    ''' <summary>Shows only the TabControlPanel of the selected tab; SelectedTab switches it.
    ''' No tab strip is drawn (TabsVisible and the other tab settings are only recorded).</summary>
    Public Class TabControl
        Inherits Panel
        Implements ISupportInitialize

        Private _selected As TabItem
        Private _pendingIndex As Integer = -1

        Public ReadOnly Property Tabs As New ItemCollection
        Public ReadOnly Property ColorScheme As New TabColorScheme
        Public Property CanReorderTabs As Boolean
        Public Property SelectedTabFont As Font
        Public Property TabAlignment As eTabStripAlignment
        Public Property TabLayoutType As eTabLayoutType
        Public Property TabsVisible As Boolean

        Public Sub New()
            Tabs.Changed = AddressOf OnTabsChanged
        End Sub

        Public Property SelectedTab As TabItem
            Get
                Return _selected
            End Get
            Set(value As TabItem)
                _selected = value
                ShowSelected()
            End Set
        End Property

        ''' <summary>An index beyond the tabs so far is kept until that tab is added.</summary>
        Public Property SelectedTabIndex As Integer
            Get
                Return Tabs.IndexOf(_selected)
            End Get
            Set(value As Integer)
                _pendingIndex = value
                If value >= 0 AndAlso value < Tabs.Count Then
                    _pendingIndex = -1
                    SelectedTab = TryCast(Tabs(value), TabItem)
                End If
            End Set
        End Property

        Private Sub OnTabsChanged()
            If _pendingIndex >= 0 AndAlso _pendingIndex < Tabs.Count Then
                SelectedTabIndex = _pendingIndex
            ElseIf _selected Is Nothing OrElse Not Tabs.Contains(_selected) Then
                SelectedTab = Tabs.OfType(Of TabItem)().FirstOrDefault()
            End If
        End Sub

        Friend Sub ShowSelected()
            For Each c As Control In Controls
                Dim p = TryCast(c, TabControlPanel)
                If p IsNot Nothing Then p.Visible = _selected IsNot Nothing AndAlso (p.TabItem Is _selected OrElse _selected.AttachedControl Is p)
            Next
        End Sub

        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            ShowSelected()
        End Sub

        Private Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Private Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

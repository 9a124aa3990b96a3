' Stand-in for the DevComponents.DotNetBar control library: Bar and ItemPanel, panels that show their
' items' WinForms controls in a row or a column.
Namespace DevComponents.DotNetBar

    ''' <summary>A row of LabelItems and CheckBoxItems (a status bar when docked at the bottom).
    ''' Items with ItemAlignment Far sit at the right end.</summary>
    Public Class Bar
        Inherits Panel
        Implements ISupportInitialize

        Public ReadOnly Property Items As New ItemCollection
        Public Property BarType As eBarType
        Public Property DockSide As eDockSide
        Public Property Stretch As Boolean
        Public Property Style As eDotNetBarStyle

        Public Sub New()
            BackColor = SystemColors.Control
            Padding = New Padding(2, 1, 2, 0)
            Items.Changed = Sub() Attach(Me, Items)
        End Sub

        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            MyBase.OnLayout(e)
            Arrange(Me, Items, False, 6)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            e.Graphics.DrawLine(SystemPens.ControlDark, 0, 0, Width, 0)
        End Sub

        Private Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Private Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>Shows its ButtonItems one after another, across or down (LayoutOrientation),
    ''' ItemSpacing pixels apart.</summary>
    Public Class ItemPanel
        Inherits Panel

        Private _orientation As eOrientation
        Private _spacing As Integer

        Public ReadOnly Property Items As New ItemCollection
        Public ReadOnly Property BackgroundStyle As New ElementStyle
        Public Property ContainerControlProcessDialogKey As Boolean

        Public Sub New()
            Items.Changed = Sub() Attach(Me, Items)
        End Sub

        Public Property LayoutOrientation As eOrientation
            Get
                Return _orientation
            End Get
            Set(value As eOrientation)
                _orientation = value
                PerformLayout()
            End Set
        End Property

        Public Property ItemSpacing As Integer
            Get
                Return _spacing
            End Get
            Set(value As Integer)
                _spacing = value
                PerformLayout()
            End Set
        End Property

        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            MyBase.OnLayout(e)
            Arrange(Me, Items, _orientation = eOrientation.Vertical, _spacing)
        End Sub
    End Class

End Namespace

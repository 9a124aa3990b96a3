' Stand-in for the DevComponents.DotNetBar control library: the items (BaseItem, LabelItem, CheckBoxItem,
' ButtonItem) and their collection. Each item is a Component that owns a plain WinForms control (its view),
' which a Bar, ItemPanel or SuperTabControl shows and lays out.
Namespace DevComponents.DotNetBar

    ''' <summary>A list of items that tells its owner when items are added.</summary>
    Public Class ItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of BaseItem)

        Friend Changed As Action

        Public Sub AddRange(items As BaseItem())
            For Each it In items
                Add(it)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As BaseItem)
            MyBase.InsertItem(index, item)
            Changed?.Invoke()
        End Sub
    End Class

    Public Class BaseItem
        Inherits Component

        Private _text As String = ""
        Private _visible As Boolean = True
        Private _view As Control

        Public Property Name As String = ""
        ''' <summary>
        ''' BeginGroup is only stored here. DotNetBar draws a group separator before such an item,
        ''' but this stub shows nothing for it.
        ''' </summary>
        Public Property BeginGroup As Boolean
        Public Property ItemAlignment As eItemAlignment
        Public ReadOnly Property SubItems As New ItemCollection

        Public Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = If(value, "")
                Refresh()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                Refresh()
            End Set
        End Property

        ''' <summary>The WinForms control that shows this item, made on first use.</summary>
        Friend ReadOnly Property View As Control
            Get
                If _view Is Nothing Then
                    _view = CreateView()
                    UpdateView(_view)
                End If
                Return _view
            End Get
        End Property

        Protected Overridable Function CreateView() As Control
            Return New Label With {.AutoSize = False, .TextAlign = ContentAlignment.MiddleLeft}
        End Function

        Protected Overridable Sub UpdateView(v As Control)
            v.Text = _text
            v.Visible = _visible
        End Sub

        ''' <summary>Shows a change at once and lets the host lay its items out again.</summary>
        Protected Sub Refresh()
            If _view Is Nothing Then Return
            UpdateView(_view)
            _view.Invalidate()
            _view.Parent?.PerformLayout()
        End Sub

        ''' <summary>Size the item wants in a row or column.</summary>
        Friend Overridable Function Measure() As Size
            Return View.GetPreferredSize(Size.Empty)
        End Function

        Protected Shared Function MeasureImageText(text As String, font As Font, img As Image) As Size
            Dim t = TextRenderer.MeasureText(If(text = "", " ", text), font)
            Dim w = t.Width + 12, h = t.Height + 6
            If img IsNot Nothing Then
                w += img.Width + 4
                h = Math.Max(h, img.Height + 6)
            End If
            Return New Size(w, h)
        End Function

        ''' <summary>A flat button showing an image before its text, for buttons and tabs.</summary>
        Protected Shared Function NewFlatButton() As Button
            Dim b As New Button With {.FlatStyle = FlatStyle.Flat, .TextAlign = ContentAlignment.MiddleLeft,
                .ImageAlign = ContentAlignment.MiddleLeft, .TextImageRelation = TextImageRelation.ImageBeforeText,
                .UseVisualStyleBackColor = False, .TabStop = False}
            b.FlatAppearance.BorderSize = 0
            Return b
        End Function

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing AndAlso _view IsNot Nothing Then _view.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' <summary>Text in a Bar; Width (when above 0) fixes its width.</summary>
    Public Class LabelItem
        Inherits BaseItem

        Private _width As Integer
        Private _align As StringAlignment = StringAlignment.Near

        Public Property Width As Integer
            Get
                Return _width
            End Get
            Set(value As Integer)
                _width = value
                Refresh()
            End Set
        End Property

        Public Property TextAlignment As StringAlignment
            Get
                Return _align
            End Get
            Set(value As StringAlignment)
                _align = value
                Refresh()
            End Set
        End Property

        Protected Overrides Sub UpdateView(v As Control)
            MyBase.UpdateView(v)
            DirectCast(v, Label).TextAlign = If(_align = StringAlignment.Center, ContentAlignment.MiddleCenter,
                If(_align = StringAlignment.Far, ContentAlignment.MiddleRight, ContentAlignment.MiddleLeft))
        End Sub

        Friend Overrides Function Measure() As Size
            Dim sz = MeasureImageText(Text, View.Font, Nothing)
            Return New Size(If(_width > 0, _width, sz.Width), sz.Height)
        End Function
    End Class

    ''' <summary>
    ''' This stub's event args carry no data. DotNetBar's CheckBoxChangeEventArgs reports the new
    ''' checked state and the event source, so handlers here must read Checked from the item
    ''' instead.
    ''' </summary>
    Public Class CheckBoxChangeEventArgs
        Inherits EventArgs
    End Class

    ''' <summary>A check box in a Bar; ticking it, by the user or in code, raises CheckedChanged.</summary>
    Public Class CheckBoxItem
        Inherits BaseItem

        Public Event CheckedChanged As EventHandler(Of CheckBoxChangeEventArgs)

        Public Property Checked As Boolean
            Get
                Return DirectCast(View, CheckBox).Checked
            End Get
            Set(value As Boolean)
                DirectCast(View, CheckBox).Checked = value
            End Set
        End Property

        Protected Overrides Function CreateView() As Control
            Dim c As New CheckBox With {.AutoSize = False, .TextAlign = ContentAlignment.MiddleLeft}
            AddHandler c.CheckedChanged, Sub() RaiseEvent CheckedChanged(Me, New CheckBoxChangeEventArgs)
            Return c
        End Function

        Friend Overrides Function Measure() As Size
            Return MeasureImageText(Text, View.Font, Nothing) + New Size(20, 0) ' room for the box
        End Function
    End Class

    ''' <summary>A clickable image-and-text button. One with SubItems opens them as a drop-down menu
    ''' on click; choosing a menu entry raises that sub item's Click.</summary>
    Public Class ButtonItem
        Inherits BaseItem

        Private _image As Image
        Private _fixed As Size
        Private _enabled As Boolean = True
        Private _shown As Image
        Private _fore As Color
        Private _cursor As Cursor
        Private _menu As ContextMenuStrip

        Public Event Click As EventHandler

        ''' <summary>
        ''' AutoExpandOnClick, ButtonStyle and the three hot-tracking properties are stored but
        ''' never read by this stub's view. DotNetBar uses them for drawing and for hover feedback.
        ''' </summary>
        Public Property AutoExpandOnClick As Boolean
        Public Property ButtonStyle As eButtonStyle
        Public Property HotFontUnderline As Boolean
        Public Property HotForeColor As Color
        Public Property HotTrackingStyle As eHotTrackingStyle

        Public Property Image As Image
            Get
                Return _image
            End Get
            Set(value As Image)
                _image = value
                Refresh()
            End Set
        End Property

        ''' <summary>When not empty, the Image is shown at this size.</summary>
        Public Property ImageFixedSize As Size
            Get
                Return _fixed
            End Get
            Set(value As Size)
                _fixed = value
                Refresh()
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value
                Refresh()
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return _fore
            End Get
            Set(value As Color)
                _fore = value
                Refresh()
            End Set
        End Property

        Public Property Cursor As Cursor
            Get
                Return _cursor
            End Get
            Set(value As Cursor)
                _cursor = value
                Refresh()
            End Set
        End Property

        Private ReadOnly Property ShownImage As Image
            Get
                If _image IsNot Nothing AndAlso _fixed.Width > 0 AndAlso _fixed.Height > 0 AndAlso _image.Size <> _fixed Then
                    If _shown Is Nothing OrElse _shown.Size <> _fixed Then _shown = New Bitmap(_image, _fixed)
                    Return _shown
                End If
                Return _image
            End Get
        End Property

        Protected Overrides Function CreateView() As Control
            Dim b = NewFlatButton()
            AddHandler b.Click, Sub() OnViewClick(b)
            Return b
        End Function

        Protected Overrides Sub UpdateView(v As Control)
            MyBase.UpdateView(v)
            _shown = Nothing
            DirectCast(v, Button).Image = ShownImage
            v.Enabled = _enabled
            If Not _fore.IsEmpty Then v.ForeColor = _fore
            If _cursor IsNot Nothing Then v.Cursor = _cursor
        End Sub

        Friend Overrides Function Measure() As Size
            Return MeasureImageText(Text, View.Font, ShownImage)
        End Function

        Private Sub OnViewClick(b As Control)
            ' This stub opens the drop-down on every click of a button that has SubItems and never
            ' raises that button's own Click, whatever AutoExpandOnClick holds. In DotNetBar that
            ' property decides whether a plain click expands the sub items.
            If SubItems.Count = 0 Then
                RaiseClick()
                Return
            End If
            _menu?.Dispose()
            _menu = New ContextMenuStrip
            For Each s In SubItems
                Dim si = TryCast(s, ButtonItem)
                Dim mi As New ToolStripMenuItem(s.Text, si?.Image) With {.Visible = s.Visible}
                If si IsNot Nothing Then
                    mi.Enabled = si.Enabled
                    AddHandler mi.Click, Sub() si.RaiseClick()
                End If
                _menu.Items.Add(mi)
            Next
            _menu.Show(b, New Point(0, b.Height))
        End Sub

        Private Sub RaiseClick()
            RaiseEvent Click(Me, EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>Lays items' views out in a row (Far items from the right) or a column.</summary>
    Friend Module ItemLayout
        Sub Arrange(host As Control, items As IEnumerable(Of BaseItem), vertical As Boolean, spacing As Integer)
            Dim r = host.DisplayRectangle
            Dim near = If(vertical, r.Top, r.Left), far = r.Right
            For Each it In items
                If Not it.Visible Then Continue For
                Dim sz = it.Measure()
                If vertical Then
                    it.View.SetBounds(r.Left, near, r.Width, sz.Height)
                    near += sz.Height + spacing
                ElseIf it.ItemAlignment = eItemAlignment.Far Then
                    far -= sz.Width
                    it.View.SetBounds(far, r.Top, sz.Width, r.Height)
                    far -= spacing
                Else
                    it.View.SetBounds(near, r.Top, sz.Width, r.Height)
                    near += sz.Width + spacing
                End If
            Next
        End Sub

        ''' <summary>Puts each item's view into the host, in order.</summary>
        Sub Attach(host As Control, items As IEnumerable(Of BaseItem))
            For Each it In items
                If it.View.Parent IsNot host Then host.Controls.Add(it.View)
            Next
            host.PerformLayout()
        End Sub
    End Module

End Namespace

' Stand-in for the Janus ButtonBar control (Janus.Windows.ButtonBar), which cannot be had.
' An Outlook-style bar drawn in one control: every group's header is a button, and the selected
' group's items are shown under its header (large or small icons, with text). Only the members
' the Filo program uses.
Imports System.Collections.Generic

Namespace Janus.Windows.ButtonBar

    ''' <summary>
    ''' Groups and their items form a tree whose Friend back-references (an item's mGroup, a group's
    ''' mBar) are set and cleared only by the collections' Add, Remove and Clear, so that any change
    ''' to a text, a view, an item list or the selection reaches Relayout, which resets the scroll
    ''' height and repaints. Boxes recomputes the header and item rectangles in unscrolled
    ''' coordinates on every call, and painting, hit-testing and scrolling an item into view all
    ''' read them from it. OnMouseDown records what was pressed; OnMouseUp over that same header or
    ''' item opens the group or selects the item and raises ItemClick. Moving off a pressed item
    ''' starts a drag, and OnDragDrop moves the dropped item into the open group before the DragDrop
    ''' handlers run.
    ''' </summary>
    Public Enum ButtonBarView
        LargeIcons
        SmallIcons
    End Enum

    Public Enum ScrollLocation
        Automatic
    End Enum

    Public Enum SelectionArea
        Automatic
    End Enum

    Public Class ItemEventArgs
        Inherits EventArgs

        Private mItem As ButtonBarItem

        Public Sub New(ByVal item As ButtonBarItem)
            mItem = item
        End Sub

        Public ReadOnly Property Item() As ButtonBarItem
            Get
                Return mItem
            End Get
        End Property
    End Class

    Public Class ButtonBarItem
        Private mText As String = ""
        Friend mGroup As ButtonBarGroup

        Public Property Key As String = ""
        Public Property Tag As Object
        Public Property LargeImageIndex As Integer = -1
        Public Property SmallImageIndex As Integer = -1

        Public Property Text() As String
            Get
                Return mText
            End Get
            Set(ByVal value As String)
                mText = value
                If mGroup IsNot Nothing Then mGroup.Redraw()
            End Set
        End Property

        Public ReadOnly Property Group() As ButtonBarGroup
            Get
                Return mGroup
            End Get
        End Property

        ' Position in its group, -1 when it is in none.
        Public ReadOnly Property Index() As Integer
            Get
                If mGroup Is Nothing Then Return -1
                Return mGroup.Items.mList.IndexOf(Me)
            End Get
        End Property
    End Class

    Public Class ButtonBarItemCollection
        Implements IEnumerable

        Friend mList As New List(Of ButtonBarItem)
        Private mGroup As ButtonBarGroup

        Friend Sub New(ByVal group As ButtonBarGroup)
            mGroup = group
        End Sub

        ' Nothing when no item has that key.
        Default Public ReadOnly Property Item(ByVal key As String) As ButtonBarItem
            Get
                For Each it As ButtonBarItem In mList
                    If it.Key = key Then Return it
                Next
                Return Nothing
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As ButtonBarItem
            Get
                Return mList(index)
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return mList.Count
            End Get
        End Property

        Public Sub Add(ByVal item As ButtonBarItem)
            ' An item lives in one group only.
            If item.mGroup IsNot Nothing Then item.mGroup.Items.mList.Remove(item)
            mList.Add(item)
            item.mGroup = mGroup
            mGroup.Redraw()
        End Sub

        Public Sub Remove(ByVal item As ButtonBarItem)
            If mList.Remove(item) Then
                item.mGroup = Nothing
                mGroup.Redraw()
            End If
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return mList.GetEnumerator()
        End Function
    End Class

    Public Class ButtonBarGroup
        Private mText As String = ""
        Private mView As ButtonBarView = ButtonBarView.LargeIcons
        Private mItems As ButtonBarItemCollection
        Friend mBar As ButtonBar

        Public Property Key As String = ""

        Public Sub New()
            mItems = New ButtonBarItemCollection(Me)
        End Sub

        Public Property Text() As String
            Get
                Return mText
            End Get
            Set(ByVal value As String)
                mText = value
                Redraw()
            End Set
        End Property

        Public Property View() As ButtonBarView
            Get
                Return mView
            End Get
            Set(ByVal value As ButtonBarView)
                mView = value
                Redraw()
            End Set
        End Property

        Public ReadOnly Property Items() As ButtonBarItemCollection
            Get
                Return mItems
            End Get
        End Property

        Friend Sub Redraw()
            If mBar IsNot Nothing Then mBar.Relayout()
        End Sub
    End Class

    Public Class ButtonBarGroupCollection
        Implements IEnumerable

        Friend mList As New List(Of ButtonBarGroup)
        Private mBar As ButtonBar

        Friend Sub New(ByVal bar As ButtonBar)
            mBar = bar
        End Sub

        ' Nothing when no group has that key.
        Default Public ReadOnly Property Item(ByVal key As String) As ButtonBarGroup
            Get
                For Each g As ButtonBarGroup In mList
                    If g.Key = key Then Return g
                Next
                Return Nothing
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As ButtonBarGroup
            Get
                Return mList(index)
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return mList.Count
            End Get
        End Property

        Public Sub Add(ByVal group As ButtonBarGroup)
            mList.Add(group)
            group.mBar = mBar
            ' The bar always has a group open while it has groups.
            If mBar.SelectedGroup Is Nothing Then
                mBar.SelectedGroup = group
            Else
                mBar.Relayout()
            End If
        End Sub

        Public Sub Remove(ByVal group As ButtonBarGroup)
            mList.Remove(group)
            group.mBar = Nothing
            If mBar.SelectedGroup Is group Then
                mBar.SelectedGroup = If(mList.Count > 0, mList(0), Nothing)
            Else
                mBar.Relayout()
            End If
        End Sub

        Public Sub Clear()
            For Each g As ButtonBarGroup In mList
                g.mBar = Nothing
            Next
            mList.Clear()
            mBar.SelectedItem = Nothing
            mBar.SelectedGroup = Nothing
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return mList.GetEnumerator()
        End Function
    End Class

    Public Class ButtonBar
        Inherits Panel

        Private Const HeaderHeight As Integer = 24

        Private mGroups As ButtonBarGroupCollection
        Private mSelectedGroup As ButtonBarGroup
        Private mSelectedItem As ButtonBarItem
        Private mLargeImageList As ImageList
        Private mSmallImageList As ImageList
        Private mDownOn As Object

        Public Property KeepSelection As Boolean
        Public Property ScrollLocation As ScrollLocation
        Public Property SelectionArea As SelectionArea

        Public Event ItemClick(ByVal sender As Object, ByVal e As ItemEventArgs)

        Public Sub New()
            mGroups = New ButtonBarGroupCollection(Me)
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or _
                     ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            AutoScroll = True
            BackColor = SystemColors.ControlDark
        End Sub

        Public ReadOnly Property Groups() As ButtonBarGroupCollection
            Get
                Return mGroups
            End Get
        End Property

        Public Property SelectedGroup() As ButtonBarGroup
            Get
                Return mSelectedGroup
            End Get
            Set(ByVal value As ButtonBarGroup)
                mSelectedGroup = value
                AutoScrollPosition = New Point(0, 0)
                Relayout()
            End Set
        End Property

        ' Setting it highlights the item and scrolls it into view when its group is open.
        Public Property SelectedItem() As ButtonBarItem
            Get
                Return mSelectedItem
            End Get
            Set(ByVal value As ButtonBarItem)
                mSelectedItem = value
                Relayout()
                For Each b As KeyValuePair(Of Rectangle, Object) In Boxes()
                    If b.Value Is value Then
                        Dim top As Integer = b.Key.Top + AutoScrollPosition.Y
                        If top < 0 OrElse top + b.Key.Height > ClientSize.Height Then
                            AutoScrollPosition = New Point(0, b.Key.Top)
                        End If
                    End If
                Next
            End Set
        End Property

        Public Property LargeImageList() As ImageList
            Get
                Return mLargeImageList
            End Get
            Set(ByVal value As ImageList)
                mLargeImageList = value
                Invalidate()
            End Set
        End Property

        Public Property SmallImageList() As ImageList
            Get
                Return mSmallImageList
            End Get
            Set(ByVal value As ImageList)
                mSmallImageList = value
                Invalidate()
            End Set
        End Property

        ' The item under a point in client coordinates, or Nothing.
        Public Function GetItemFromPoint(ByVal pt As Point) As ButtonBarItem
            Return TryCast(HitTest(pt), ButtonBarItem)
        End Function

        ' The group whose header is under a point in client coordinates, or Nothing.
        Public Function GetGroupFromPoint(ByVal pt As Point) As ButtonBarGroup
            Return TryCast(HitTest(pt), ButtonBarGroup)
        End Function

        Friend Sub Relayout()
            AutoScrollMinSize = New Size(0, TotalHeight())
            Invalidate()
        End Sub

        Private Function TotalHeight() As Integer
            Dim total As Integer = 0
            For Each g As ButtonBarGroup In mGroups
                total += HeaderHeight
                If g Is mSelectedGroup Then total += g.Items.Count * ItemHeight(g.View)
            Next
            Return total
        End Function

        Private Function ItemHeight(ByVal view As ButtonBarView) As Integer
            If view = ButtonBarView.LargeIcons Then Return 32 + Font.Height + 14
            Return Math.Max(16, Font.Height) + 8
        End Function

        ' Header and item rectangles in content (unscrolled) coordinates. Headers after the open
        ' group sit at the bottom when everything fits.
        Private Function Boxes() As List(Of KeyValuePair(Of Rectangle, Object))
            Dim list As New List(Of KeyValuePair(Of Rectangle, Object))
            Dim w As Integer = ClientSize.Width
            Dim total As Integer = TotalHeight()
            Dim y As Integer = 0
            Dim afterOpen As Boolean = False
            For Each g As ButtonBarGroup In mGroups
                If afterOpen AndAlso total < ClientSize.Height Then
                    y += ClientSize.Height - total
                    total = ClientSize.Height
                End If
                list.Add(New KeyValuePair(Of Rectangle, Object)(New Rectangle(0, y, w, HeaderHeight), g))
                y += HeaderHeight
                If g Is mSelectedGroup Then
                    Dim ih As Integer = ItemHeight(g.View)
                    For Each it As ButtonBarItem In g.Items
                        list.Add(New KeyValuePair(Of Rectangle, Object)(New Rectangle(0, y, w, ih), it))
                        y += ih
                    Next
                    afterOpen = True
                End If
            Next
            Return list
        End Function

        Private Function HitTest(ByVal pt As Point) As Object
            Dim p As New Point(pt.X - AutoScrollPosition.X, pt.Y - AutoScrollPosition.Y)
            For Each b As KeyValuePair(Of Rectangle, Object) In Boxes()
                If b.Key.Contains(p) Then Return b.Value
            Next
            Return Nothing
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim gr As Graphics = e.Graphics
            gr.TranslateTransform(AutoScrollPosition.X, AutoScrollPosition.Y)
            Dim center As New StringFormat()
            center.Alignment = StringAlignment.Center
            center.LineAlignment = StringAlignment.Center
            center.Trimming = StringTrimming.EllipsisCharacter
            center.FormatFlags = StringFormatFlags.NoWrap
            Dim left As New StringFormat(center)
            left.Alignment = StringAlignment.Near

            For Each b As KeyValuePair(Of Rectangle, Object) In Boxes()
                Dim r As Rectangle = b.Key
                If TypeOf b.Value Is ButtonBarGroup Then
                    ControlPaint.DrawButton(gr, r, ButtonState.Normal)
                    gr.DrawString(CType(b.Value, ButtonBarGroup).Text, Font, SystemBrushes.ControlText, r, center)
                Else
                    Dim it As ButtonBarItem = CType(b.Value, ButtonBarItem)
                    Dim textBrush As Brush = Brushes.White
                    If it Is mSelectedItem Then
                        Dim hr As Rectangle = r
                        hr.Inflate(-3, -2)
                        gr.FillRectangle(SystemBrushes.Highlight, hr)
                        textBrush = SystemBrushes.HighlightText
                    End If
                    If it.Group.View = ButtonBarView.LargeIcons Then
                        DrawImage(gr, mLargeImageList, it.LargeImageIndex, New Rectangle(r.X + (r.Width - 32) \ 2, r.Y + 4, 32, 32))
                        gr.DrawString(it.Text, Font, textBrush, New RectangleF(r.X + 2, r.Y + 38, r.Width - 4, Font.Height + 4), center)
                    Else
                        DrawImage(gr, mSmallImageList, it.SmallImageIndex, New Rectangle(r.X + 6, r.Y + (r.Height - 16) \ 2, 16, 16))
                        gr.DrawString(it.Text, Font, textBrush, New RectangleF(r.X + 26, r.Y, r.Width - 28, r.Height), left)
                    End If
                End If
            Next
        End Sub

        Private Sub DrawImage(ByVal gr As Graphics, ByVal images As ImageList, ByVal index As Integer, ByVal r As Rectangle)
            If images Is Nothing OrElse index < 0 OrElse index >= images.Images.Count Then Exit Sub
            gr.DrawImage(images.Images(index), r)
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            ' Remembered before the MouseDown handlers run, in case one starts a drag.
            If e.Button = MouseButtons.Left Then mDownOn = HitTest(e.Location) Else mDownOn = Nothing
            MyBase.OnMouseDown(e)
        End Sub

        ' Pressing an item and moving away drags it to another group.
        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            Dim item As ButtonBarItem = TryCast(mDownOn, ButtonBarItem)
            If item Is Nothing OrElse e.Button <> MouseButtons.Left OrElse HitTest(e.Location) Is item Then Exit Sub
            mDownOn = Nothing
            DoDragDrop(New DataObject(item), DragDropEffects.Move)
        End Sub

        ' Dragging over a group's header opens that group. Mono's X11 drag hands a key state of 0: the
        ' handlers are given the pressed button and Ctrl (8) as the real control's events carry them.
        Protected Overrides Sub OnDragOver(ByVal e As DragEventArgs)
            Dim grp As ButtonBarGroup = TryCast(HitTest(PointToClient(New Point(e.X, e.Y))), ButtonBarGroup)
            If grp IsNot Nothing AndAlso grp IsNot mSelectedGroup Then SelectedGroup = grp
            Dim state As Integer = e.KeyState
            If state = 0 Then state = If(MouseButtons = MouseButtons.Right, 2, 1) Or If((ModifierKeys And Keys.Control) <> 0, 8, 0)
            Dim args As New DragEventArgs(e.Data, state, e.X, e.Y, e.AllowedEffect, e.Effect)
            MyBase.OnDragOver(args)
            e.Effect = args.Effect
        End Sub

        ' A dragged item is dropped into the open group before the DragDrop handlers run.
        Protected Overrides Sub OnDragDrop(ByVal e As DragEventArgs)
            Dim item As ButtonBarItem = TryCast(e.Data.GetData(GetType(ButtonBarItem)), ButtonBarItem)
            If item IsNot Nothing AndAlso mSelectedGroup IsNot Nothing AndAlso item.Group IsNot mSelectedGroup Then mSelectedGroup.Items.Add(item)
            MyBase.OnDragDrop(e)
        End Sub

        ' A left click (press and release on the same header or item) opens the group or selects
        ' the item and raises ItemClick.
        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            If e.Button <> MouseButtons.Left Then Exit Sub
            Dim hit As Object = HitTest(e.Location)
            Dim down As Object = mDownOn
            mDownOn = Nothing
            If hit Is Nothing OrElse hit IsNot down Then Exit Sub
            If TypeOf hit Is ButtonBarGroup Then
                SelectedGroup = CType(hit, ButtonBarGroup)
            Else
                SelectedItem = CType(hit, ButtonBarItem)
                RaiseEvent ItemClick(Me, New ItemEventArgs(CType(hit, ButtonBarItem)))
            End If
        End Sub
    End Class

End Namespace

' Stand-in for the Janus ExplorerBar control (Janus.Windows.ExplorerBar), which cannot be had.
' The organizer's side bar: a plain panel drawing each group's title and its items as clickable
' links (with the ImageList's icon). A click on an item raises ItemClick. Only the members the
' Filo program uses.
Imports System.Collections.Generic

Namespace Janus.Windows.ExplorerBar

    Public Class ItemEventArgs
        Inherits EventArgs

        Private mItem As ExplorerBarItem

        Public Sub New(ByVal item As ExplorerBarItem)
            mItem = item
        End Sub

        Public ReadOnly Property Item() As ExplorerBarItem
            Get
                Return mItem
            End Get
        End Property
    End Class

    Public Class ExplorerBarItem
        Public Property Key As String = ""
        Public Property Text As String = ""
        Public Property ImageIndex As Integer = -1
    End Class

    Public Class ExplorerBarItemCollection
        Friend mList As New List(Of ExplorerBarItem)

        Public Sub AddRange(ByVal items() As ExplorerBarItem)
            mList.AddRange(items)
        End Sub
    End Class

    Public Class ExplorerBarGroup
        Private mItems As New ExplorerBarItemCollection

        Public Property Key As String = ""
        Public Property Text As String = ""

        Public ReadOnly Property Items() As ExplorerBarItemCollection
            Get
                Return mItems
            End Get
        End Property
    End Class

    Public Class ExplorerBarGroupCollection
        Friend mList As New List(Of ExplorerBarGroup)
        Private mBar As ExplorerBar

        Friend Sub New(ByVal bar As ExplorerBar)
            mBar = bar
        End Sub

        Public Sub AddRange(ByVal groups() As ExplorerBarGroup)
            mList.AddRange(groups)
            mBar.Invalidate()
        End Sub
    End Class

    ' The items' format style; Blend is kept but has no effect.
    Public Class FormatStyle
        Public Property Blend As Single
    End Class

    Public Class ExplorerBar
        Inherits Panel
        Implements System.ComponentModel.ISupportInitialize

        Private Const TitleHeight As Integer = 22
        Private Const ItemHeight As Integer = 20

        Private mGroups As ExplorerBarGroupCollection
        Private mImageList As ImageList
        Private mItemsFormatStyle As New FormatStyle
        Private mRightMargin As Integer = 6

        Public Event ItemClick(ByVal sender As Object, ByVal e As ItemEventArgs)

        Public Sub New()
            mGroups = New ExplorerBarGroupCollection(Me)
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or _
                     ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            BackColor = SystemColors.Window
        End Sub

        Public ReadOnly Property Groups() As ExplorerBarGroupCollection
            Get
                Return mGroups
            End Get
        End Property

        Public Property ImageList() As ImageList
            Get
                Return mImageList
            End Get
            Set(ByVal value As ImageList)
                mImageList = value
                Invalidate()
            End Set
        End Property

        Public ReadOnly Property ItemsFormatStyle() As FormatStyle
            Get
                Return mItemsFormatStyle
            End Get
        End Property

        ' Space kept free at the right of the groups.
        Public Property RightMargin() As Integer
            Get
                Return mRightMargin
            End Get
            Set(ByVal value As Integer)
                mRightMargin = value
                Invalidate()
            End Set
        End Property

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        ' Group titles and items with their rectangles, top to bottom.
        Private Function Boxes() As List(Of KeyValuePair(Of Rectangle, Object))
            Dim list As New List(Of KeyValuePair(Of Rectangle, Object))
            Dim w As Integer = Math.Max(0, ClientSize.Width - 8 - mRightMargin)
            Dim y As Integer = 8
            For Each g As ExplorerBarGroup In mGroups.mList
                list.Add(New KeyValuePair(Of Rectangle, Object)(New Rectangle(8, y, w, TitleHeight), g))
                y += TitleHeight + 4
                For Each it As ExplorerBarItem In g.Items.mList
                    list.Add(New KeyValuePair(Of Rectangle, Object)(New Rectangle(8, y, w, ItemHeight), it))
                    y += ItemHeight
                Next
                y += 8
            Next
            Return list
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim gr As Graphics = e.Graphics
            Dim sf As New StringFormat()
            sf.LineAlignment = StringAlignment.Center
            sf.Trimming = StringTrimming.EllipsisCharacter
            sf.FormatFlags = StringFormatFlags.NoWrap
            Using itemFont As New Font(Font, FontStyle.Regular)
                For Each b As KeyValuePair(Of Rectangle, Object) In Boxes()
                    Dim r As Rectangle = b.Key
                    If TypeOf b.Value Is ExplorerBarGroup Then
                        gr.FillRectangle(SystemBrushes.ActiveCaption, r)
                        gr.DrawString(CType(b.Value, ExplorerBarGroup).Text, Font, SystemBrushes.ActiveCaptionText, _
                                      New RectangleF(r.X + 6, r.Y, r.Width - 6, r.Height), sf)
                    Else
                        Dim it As ExplorerBarItem = CType(b.Value, ExplorerBarItem)
                        If mImageList IsNot Nothing AndAlso it.ImageIndex >= 0 AndAlso it.ImageIndex < mImageList.Images.Count Then
                            gr.DrawImage(mImageList.Images(it.ImageIndex), New Rectangle(r.X + 6, r.Y + (r.Height - 16) \ 2, 16, 16))
                        End If
                        gr.DrawString(it.Text, itemFont, SystemBrushes.HotTrack, _
                                      New RectangleF(r.X + 28, r.Y, r.Width - 28, r.Height), sf)
                    End If
                Next
            End Using
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            If e.Button <> MouseButtons.Left Then Exit Sub
            For Each b As KeyValuePair(Of Rectangle, Object) In Boxes()
                If b.Key.Contains(e.Location) AndAlso TypeOf b.Value Is ExplorerBarItem Then
                    RaiseEvent ItemClick(Me, New ItemEventArgs(CType(b.Value, ExplorerBarItem)))
                    Exit Sub
                End If
            Next
        End Sub
    End Class

End Namespace

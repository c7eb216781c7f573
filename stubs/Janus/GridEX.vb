' Stand-in for the Janus GridEX grid (Janus.Windows.GridEX), which cannot be had.
' Built on the WinForms DataGridView: it binds a DataTable (or a DataSet table), makes one column
' per data column, and offers only the members the Filo program uses (current row, moves, find,
' selected rows, delete, format conditions, column layout files and the grid's events).
' Card view is kept as a setting only; the rows are always shown as a table.
Imports System.Collections.Generic
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.IO

Namespace Janus.Windows.GridEX

    Public Enum View
        TableView
        CardView
    End Enum

    Public Enum ConditionOperator
        Equal
        [Like]
    End Enum

    Public Enum TriState
        Empty
        [True]
        [False]
    End Enum

    Public Enum InheritableBoolean
        [Default]
        [True]
        [False]
    End Enum

    Public Enum SelectionMode
        SingleSelection
        MultipleSelection
    End Enum

    Public Enum RowPosition
        FirstRow = 0
    End Enum

    Public Class SizingColumnEventArgs
        Inherits EventArgs

        Private mColumn As GridEXColumn

        Public Sub New(ByVal column As GridEXColumn)
            mColumn = column
        End Sub

        Public ReadOnly Property Column() As GridEXColumn
            Get
                Return mColumn
            End Get
        End Property
    End Class

    Public Class ColumnActionEventArgs
        Inherits EventArgs
    End Class

    Public Class GroupsChangedEventArgs
        Inherits EventArgs
    End Class

    ' What LoadLayoutFile leaves in CurrentLayout; it holds nothing itself.
    Public Class GridEXLayout
    End Class

    Public Class GridEXFormatStyle
        Public FontBold As TriState
        Public FontStrikeout As TriState
        Public ForeColor As Color = Color.Empty

        ' The font for rows in this style, made from the grid's font; Nothing if the font is unchanged.
        Friend Function MakeFont(ByVal baseFont As Font) As Font
            If FontBold = TriState.Empty AndAlso FontStrikeout = TriState.Empty Then Return Nothing
            Dim style As FontStyle = baseFont.Style
            If FontBold = TriState.True Then style = style Or FontStyle.Bold
            If FontBold = TriState.False Then style = style And Not FontStyle.Bold
            If FontStrikeout = TriState.True Then style = style Or FontStyle.Strikeout
            If FontStrikeout = TriState.False Then style = style And Not FontStyle.Strikeout
            Return New Font(baseFont, style)
        End Function
    End Class

    Public Class GridEXFormatCondition
        Public Column As GridEXColumn
        Public ConditionOperator As ConditionOperator
        Public Value As Object
        Public ReadOnly FormatStyle As New GridEXFormatStyle()

        Public Sub New(ByVal column As GridEXColumn, ByVal conditionOperator As ConditionOperator, ByVal value As Object)
            Me.Column = column
            Me.ConditionOperator = conditionOperator
            Me.Value = value
        End Sub
    End Class

    Public Class GridEXFormatConditionCollection
        Inherits Collection(Of GridEXFormatCondition)

        Private mGrid As GridEX

        Friend Sub New(ByVal grid As GridEX)
            mGrid = grid
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As GridEXFormatCondition)
            MyBase.InsertItem(index, item)
            mGrid.ApplyFormats()
        End Sub
    End Class

    Public Class GridEXColumn
        Private mGrid As GridEX
        Friend Col As DataGridViewColumn
        Public CardCaption As Boolean
        Public CardViewCaptionVisible As Boolean = True

        Friend Sub New(ByVal grid As GridEX, ByVal col As DataGridViewColumn)
            mGrid = grid
            Me.Col = col
        End Sub

        ' The data column's name.
        Public ReadOnly Property Key() As String
            Get
                Return Col.DataPropertyName
            End Get
        End Property

        Public Property Caption() As String
            Get
                Return Col.HeaderText
            End Get
            Set(ByVal value As String)
                Col.HeaderText = value
            End Set
        End Property

        Public Property Width() As Integer
            Get
                Return Col.Width
            End Get
            Set(ByVal value As Integer)
                ' Set by code, so it is no user sizing (no SizingColumn).
                mGrid.mBusy = True
                Col.Width = Math.Min(Math.Max(value, Col.MinimumWidth), 65536)
                mGrid.mBusy = False
            End Set
        End Property

        Public Property Visible() As Boolean
            Get
                Return Col.Visible
            End Get
            Set(ByVal value As Boolean)
                Col.Visible = value
            End Set
        End Property
    End Class

    Public Class GridEXColumnCollection
        Friend List As New List(Of GridEXColumn)

        Default Public ReadOnly Property Item(ByVal index As Integer) As GridEXColumn
            Get
                Return List(index)
            End Get
        End Property

        ' Nothing when no column has that key.
        Default Public ReadOnly Property Item(ByVal key As String) As GridEXColumn
            Get
                For Each c As GridEXColumn In List
                    If String.Compare(c.Key, key, True) = 0 Then Return c
                Next
                Return Nothing
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return List.Count
            End Get
        End Property
    End Class

    Public Class GridEXTable
        Public ReadOnly Columns As New GridEXColumnCollection()
        Public ReadOnly FormatConditions As GridEXFormatConditionCollection

        Friend Sub New(ByVal grid As GridEX)
            FormatConditions = New GridEXFormatConditionCollection(grid)
        End Sub
    End Class

    Public Class GridEXCell
        Private mValue As Object

        Friend Sub New(ByVal value As Object)
            mValue = value
        End Sub

        Public ReadOnly Property Value() As Object
            Get
                Return mValue
            End Get
        End Property
    End Class

    Public Class GridEXCellCollection
        Private mCells As New List(Of GridEXCell)

        Friend Sub New(ByVal values As Object())
            For Each v As Object In values
                mCells.Add(New GridEXCell(v))
            Next
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As GridEXCell
            Get
                Return mCells(index)
            End Get
        End Property
    End Class

    ' A row's values as they were when it was taken, in data-column order.
    Public Class GridEXRow
        Public ReadOnly Cells As GridEXCellCollection

        Friend Sub New(ByVal row As DataRow)
            Cells = New GridEXCellCollection(row.ItemArray)
        End Sub
    End Class

    Public Class GridEXSelectedItem
        Friend DataRow As DataRow

        Friend Sub New(ByVal row As DataRow)
            DataRow = row
        End Sub

        Public Function GetRow() As GridEXRow
            Return New GridEXRow(DataRow)
        End Function
    End Class

    Public Class GridEXSelectedItemCollection
        Inherits ReadOnlyCollection(Of GridEXSelectedItem)

        Friend Sub New(ByVal items As IList(Of GridEXSelectedItem))
            MyBase.New(items)
        End Sub
    End Class

    Public Class GridEX
        Inherits DataGridView

        Public Event SizingColumn(ByVal sender As Object, ByVal e As SizingColumnEventArgs)
        Public Event DeletingRecords(ByVal sender As Object, ByVal e As CancelEventArgs)
        Public Event CellEdited(ByVal sender As Object, ByVal e As ColumnActionEventArgs)
        Public Event UpdatingRecord(ByVal sender As Object, ByVal e As CancelEventArgs)
        ' There is no grouping here, so nothing raises it.
        Public Event GroupsChanged(ByVal sender As Object, ByVal e As GroupsChangedEventArgs)
        ' Raised after the DataGridView's own mouse-up work, so a column resize is finished by then.
        Public Shadows Event MouseUp As MouseEventHandler

        Private WithEvents mTable As DataTable
        Private mRoot As GridEXTable
        Private mLayout As GridEXLayout
        Private mSelectionMode As SelectionMode
        Private mAllowEdit As InheritableBoolean
        Private mRowHeaders As InheritableBoolean
        Private mRowEdited As Boolean ' a cell of the current row was edited by the user
        Friend mBusy As Boolean ' set while code (not the user) changes the grid

        Public View As View ' kept only: rows are always shown as a table
        Public AllowAddNew As InheritableBoolean
        Public AllowDelete As InheritableBoolean ' the Delete key deletes the selected rows when True
        Public GroupByBoxVisible As Boolean
        Public CardHeaders As Boolean
        Public ReadOnly GroupRowFormatStyle As New GridEXFormatStyle()

        Public Sub New()
            AutoGenerateColumns = False
            AllowUserToAddRows = False
            AllowUserToDeleteRows = False
            AllowUserToResizeRows = False
            [ReadOnly] = True
            MultiSelect = False
            MyBase.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            RowHeadersVisible = False
            ' Its own binding context, so the rows are there even before the grid is on a form.
            BindingContext = New BindingContext()
        End Sub

        Public ReadOnly Property RootTable() As GridEXTable
            Get
                Return mRoot
            End Get
        End Property

        Public ReadOnly Property CurrentLayout() As GridEXLayout
            Get
                Return mLayout
            End Get
        End Property

        Public Shadows Property SelectionMode() As SelectionMode
            Get
                Return mSelectionMode
            End Get
            Set(ByVal value As SelectionMode)
                mSelectionMode = value
                MultiSelect = (value = SelectionMode.MultipleSelection)
            End Set
        End Property

        Public Property AllowEdit() As InheritableBoolean
            Get
                Return mAllowEdit
            End Get
            Set(ByVal value As InheritableBoolean)
                mAllowEdit = value
                [ReadOnly] = (value <> InheritableBoolean.True)
            End Set
        End Property

        Public Property RowHeaders() As InheritableBoolean
            Get
                Return mRowHeaders
            End Get
            Set(ByVal value As InheritableBoolean)
                mRowHeaders = value
                RowHeadersVisible = (value = InheritableBoolean.True)
            End Set
        End Property

        ' Index of the current row, -1 when there is none.
        Public ReadOnly Property Row() As Integer
            Get
                Return CurrentCellAddress.Y
            End Get
        End Property

        Public ReadOnly Property RecordCount() As Integer
            Get
                Return Rows.Count
            End Get
        End Property

        ' The selected rows, top to bottom.
        Public ReadOnly Property SelectedItems() As GridEXSelectedItemCollection
            Get
                Dim indexes As New List(Of Integer)
                For Each r As DataGridViewRow In SelectedRows
                    indexes.Add(r.Index)
                Next
                indexes.Sort()
                Dim items As New List(Of GridEXSelectedItem)
                For Each i As Integer In indexes
                    items.Add(New GridEXSelectedItem(RowData(i)))
                Next
                Return New GridEXSelectedItemCollection(items)
            End Get
        End Property

        Public Sub SetDataBinding(ByVal dataSource As Object, ByVal dataMember As String)
            mTable = Nothing
            If TypeOf dataSource Is DataSet Then
                Dim ds As DataSet = CType(dataSource, DataSet)
                If dataMember <> "" Then
                    mTable = ds.Tables(dataMember)
                ElseIf ds.Tables.Count > 0 Then
                    mTable = ds.Tables(0)
                End If
            Else
                mTable = TryCast(dataSource, DataTable)
            End If
            RetrieveStructure()
        End Sub

        ' Makes one column per data column (key and caption are the column name) and shows the rows.
        Public Sub RetrieveStructure()
            ClearStructure()
            If mTable Is Nothing Then Return
            mBusy = True
            mRoot = New GridEXTable(Me)
            For Each dc As DataColumn In mTable.Columns
                Dim col As New DataGridViewTextBoxColumn()
                col.Name = dc.ColumnName
                col.DataPropertyName = dc.ColumnName
                col.HeaderText = dc.ColumnName
                Columns.Add(col)
                mRoot.Columns.List.Add(New GridEXColumn(Me, col))
            Next
            DataSource = mTable
            GoToRow(0)
            mBusy = False
            MyBase.OnSelectionChanged(EventArgs.Empty)
        End Sub

        Public Sub ClearStructure()
            mBusy = True
            mRowEdited = False
            DataSource = Nothing
            Columns.Clear()
            mRoot = Nothing
            mBusy = False
        End Sub

        Public Function GetValue(ByVal column As GridEXColumn) As Object
            If Row < 0 Then Return Nothing
            Return RowData(Row)(column.Key)
        End Function

        Public Sub SetValue(ByVal column As GridEXColumn, ByVal value As Object)
            If Row < 0 Then Return
            RowData(Row)(column.Key) = value
            ApplyFormats()
        End Sub

        Public Sub MoveFirst()
            GoToRow(0)
        End Sub

        Public Sub MoveLast()
            GoToRow(Rows.Count - 1)
        End Sub

        Public Sub MoveNext()
            GoToRow(Math.Min(Row + 1, Rows.Count - 1))
        End Sub

        Public Sub MovePrevious()
            GoToRow(Math.Max(Row - 1, 0))
        End Sub

        ' Makes current the first row at or after startRow (below 0: from the top) whose value in the
        ' column matches value, and tells whether there was one. It always searches forward.
        Public Function Find(ByVal column As GridEXColumn, ByVal conditionOperator As ConditionOperator, ByVal value As Object, ByVal startRow As Integer, ByVal direction As Integer) As Boolean
            For i As Integer = Math.Max(startRow, 0) To Rows.Count - 1
                If Matches(RowData(i)(column.Key), conditionOperator, value) Then
                    GoToRow(i)
                    Return True
                End If
            Next
            Return False
        End Function

        ' Raises DeletingRecords, then (unless cancelled) removes the selected rows from the bound table.
        Public Sub Delete()
            Dim e As New CancelEventArgs()
            RaiseEvent DeletingRecords(Me, e)
            If e.Cancel OrElse mTable Is Nothing Then Return
            For Each item As GridEXSelectedItem In SelectedItems
                If item.DataRow.RowState <> DataRowState.Detached Then mTable.Rows.Remove(item.DataRow)
            Next
        End Sub

        ' Cards are not drawn, so these have nothing to do; the current row is already scrolled into view.
        Public Sub CollapseCards()
        End Sub

        Public Sub ExpandCards()
        End Sub

        Public Sub EnsureVisible()
        End Sub

        ' One line per column: key, width and visibility, separated by tabs.
        Public Sub SaveLayoutFile(ByVal stream As Stream)
            Dim w As New StreamWriter(stream)
            If mRoot IsNot Nothing Then
                For Each c As GridEXColumn In mRoot.Columns.List
                    w.WriteLine(c.Key & vbTab & c.Width & vbTab & c.Visible)
                Next
            End If
            w.Flush()
        End Sub

        Public Sub LoadLayoutFile(ByVal stream As Stream)
            Dim r As New StreamReader(stream)
            Dim line As String = r.ReadLine()
            Do While line IsNot Nothing
                Dim parts() As String = line.Split(CChar(vbTab))
                If parts.Length = 3 AndAlso mRoot IsNot Nothing AndAlso mRoot.Columns(parts(0)) IsNot Nothing Then
                    mRoot.Columns(parts(0)).Width = CInt(parts(1))
                    mRoot.Columns(parts(0)).Visible = CBool(parts(2))
                End If
                line = r.ReadLine()
            Loop
            mLayout = New GridEXLayout()
        End Sub

        Private Function RowData(ByVal index As Integer) As DataRow
            Return CType(Rows(index).DataBoundItem, DataRowView).Row
        End Function

        ' Makes row i the current row and the only selected one.
        Private Sub GoToRow(ByVal i As Integer)
            If i < 0 OrElse i >= Rows.Count Then Return
            Dim wasBusy As Boolean = mBusy
            mBusy = True
            For Each col As DataGridViewColumn In Columns
                If col.Visible Then CurrentCell = Rows(i).Cells(col.Index) : Exit For
            Next
            ClearSelection()
            Rows(i).Selected = True
            mBusy = wasBusy
            If Not wasBusy Then MyBase.OnSelectionChanged(EventArgs.Empty)
        End Sub

        ' Equal: same value, ignoring letter case and the kind of number. Like: the text starts with
        ' the pattern, where * or % stand for any characters.
        Friend Shared Function Matches(ByVal cell As Object, ByVal op As ConditionOperator, ByVal value As Object) As Boolean
            If cell Is Nothing OrElse IsDBNull(cell) Then Return value Is Nothing OrElse IsDBNull(value)
            If value Is Nothing OrElse IsDBNull(value) Then Return False
            If op = ConditionOperator.Like Then
                Dim p As New System.Text.StringBuilder()
                For Each c As Char In CStr(value).ToLowerInvariant()
                    Select Case c
                        Case "*"c, "%"c : p.Append("*")
                        Case "["c, "?"c, "#"c : p.Append("[" & c & "]")
                        Case Else : p.Append(c)
                    End Select
                Next
                Return CStr(cell).ToLowerInvariant() Like p.ToString() & "*"
            End If
            If Not TypeOf cell Is String AndAlso Not TypeOf value Is String AndAlso IsNumeric(cell) AndAlso IsNumeric(value) Then
                Return CDec(cell) = CDec(value)
            End If
            Return String.Compare(CStr(cell), CStr(value), True) = 0
        End Function

        ' Gives each row the style of the format conditions it meets (the last one met wins).
        Friend Sub ApplyFormats()
            If mRoot Is Nothing OrElse mRoot.FormatConditions.Count = 0 Then Return
            Dim fonts As New List(Of Font)
            For Each fc As GridEXFormatCondition In mRoot.FormatConditions
                fonts.Add(fc.FormatStyle.MakeFont(Font))
            Next
            For i As Integer = 0 To Rows.Count - 1
                Dim data As DataRow = RowData(i)
                Dim style As New DataGridViewCellStyle()
                For n As Integer = 0 To mRoot.FormatConditions.Count - 1
                    Dim fc As GridEXFormatCondition = mRoot.FormatConditions(n)
                    If Matches(data(fc.Column.Key), fc.ConditionOperator, fc.Value) Then
                        If fc.FormatStyle.ForeColor <> Color.Empty Then style.ForeColor = fc.FormatStyle.ForeColor
                        If fonts(n) IsNot Nothing Then style.Font = fonts(n)
                    End If
                Next
                Rows(i).DefaultCellStyle = style
            Next
        End Sub

        ' A cell being edited is left unsaved before the bound table is emptied (as for a refill):
        ' the DataGridView cannot drop the edited row otherwise.
        Private Sub mTable_TableClearing(ByVal sender As Object, ByVal e As DataTableClearEventArgs) Handles mTable.TableClearing
            If IsCurrentCellInEditMode Then CancelEdit()
        End Sub

        Protected Overrides Sub OnDataBindingComplete(ByVal e As DataGridViewBindingCompleteEventArgs)
            MyBase.OnDataBindingComplete(e)
            ApplyFormats()
        End Sub

        Protected Overrides Sub OnCellValueChanged(ByVal e As DataGridViewCellEventArgs)
            MyBase.OnCellValueChanged(e)
            ApplyFormats()
        End Sub

        Protected Overrides Sub OnSelectionChanged(ByVal e As EventArgs)
            If Not mBusy Then MyBase.OnSelectionChanged(e)
        End Sub

        Protected Overrides Sub OnColumnWidthChanged(ByVal e As DataGridViewColumnEventArgs)
            MyBase.OnColumnWidthChanged(e)
            If mBusy OrElse mRoot Is Nothing OrElse e.Column.Index >= mRoot.Columns.Count Then Return
            RaiseEvent SizingColumn(Me, New SizingColumnEventArgs(mRoot.Columns(e.Column.Index)))
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            RaiseEvent MouseUp(Me, e)
        End Sub

        Protected Overrides Sub OnCellEndEdit(ByVal e As DataGridViewCellEventArgs)
            MyBase.OnCellEndEdit(e)
            mRowEdited = True
            If mRoot IsNot Nothing AndAlso e.ColumnIndex >= 0 AndAlso e.ColumnIndex < mRoot.Columns.Count Then
                RaiseEvent CellEdited(Me, New ColumnActionEventArgs())
            End If
        End Sub

        ' Leaving a row the user has edited keeps the edit; a cancel takes the row's changes back.
        Protected Overrides Sub OnRowLeave(ByVal e As DataGridViewCellEventArgs)
            MyBase.OnRowLeave(e)
            If Not mRowEdited Then Return
            mRowEdited = False
            Dim args As New CancelEventArgs()
            RaiseEvent UpdatingRecord(Me, args)
            If args.Cancel Then RowData(e.RowIndex).RejectChanges()
        End Sub

        ' The Delete key deletes the selected rows when AllowDelete is True.
        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.KeyCode = Keys.Delete AndAlso AllowDelete = InheritableBoolean.True AndAlso Not IsCurrentCellInEditMode Then Delete()
        End Sub

        ' Enter does not move to the next row (the program opens the current row on Enter's KeyUp).
        Protected Overrides Function ProcessDialogKey(ByVal keyData As Keys) As Boolean
            If keyData = Keys.Enter AndAlso Not IsCurrentCellInEditMode Then Return True
            Return MyBase.ProcessDialogKey(keyData)
        End Function

        Protected Overrides Function ProcessDataGridViewKey(ByVal e As KeyEventArgs) As Boolean
            If e.KeyData = Keys.Enter AndAlso Not IsCurrentCellInEditMode Then Return True
            Return MyBase.ProcessDataGridViewKey(e)
        End Function

        ' A data error (a value the grid cannot show) is not put up as a dialog.
        Protected Overrides Sub OnDataError(ByVal displayErrorDialogIfNoHandler As Boolean, ByVal e As DataGridViewDataErrorEventArgs)
            e.ThrowException = False
        End Sub

    End Class

End Namespace

' Imported by the program, which uses nothing from it.
Namespace Janus.Windows.GridEX.EditControls
    Friend Class EditControlsPlaceholder
    End Class
End Namespace

' Stand-in for GrapeCity MultiRow's GcMultiRow control (not to be had here): a grid of our own that
' lays out each record as its Template places the cells, binds them to a DataTable by DataField, and
' lets the user edit, add and delete records. Only the members 003_Aldevo calls.

<ToolboxItem(True)>
Public Class GcMultiRow
    Inherits ScrollableControl
    Implements ISupportInitialize

    Private mTemplate As Template
    Private mTable As DataTable
    Private ReadOnly mRows As New List(Of Row)
    Private ReadOnly mSelected As New List(Of Row)
    Private mAllowAdd As Boolean = True
    Private mReadOnly As Boolean
    Private mInit As Boolean
    Private mSyncing As Boolean
    Private mCurRow As Integer = -1
    Private mCurCell As Integer = -1
    Private mEditor As Control
    Private mDirty As Boolean
    Private mSettingEditor As Boolean

    Public Event CellClick As EventHandler(Of CellEventArgs)
    Public Event CellValidating As EventHandler(Of CellValidatingEventArgs)
    Public Event CellFormatting As EventHandler(Of CellFormattingEventArgs)
    Public Event DataError As EventHandler(Of DataErrorEventArgs)
    Public Event DefaultValuesNeeded As EventHandler(Of RowEventArgs)
    Public Event UserDeletingRow As EventHandler(Of RowCancelEventArgs)

    Public Sub New()
        SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                 ControlStyles.ResizeRedraw Or ControlStyles.Selectable Or ControlStyles.UserPaint, True)
        AutoScroll = True
        BackColor = SystemColors.AppWorkspace
        ' Only Escape is bound here; Tab, the arrow keys, F2 and Delete are handled directly in
        ' ProcessCmdKey and ProcessDialogKey, so Unregister cannot change them, whereas MultiRow
        ' registers its default navigation keys in ShortcutKeyManager.
        ShortcutKeyManager.Register(EditingActions.CancelEdit, Keys.Escape)
    End Sub

#Region "Binding"

    Public Property Template As Template
        Get
            Return mTemplate
        End Get
        Set(value As Template)
            mTemplate = value
            Rebuild()
        End Set
    End Property

    Public Property DataSource As Object
        Get
            Return mTable
        End Get
        Set(value As Object)
            If mTable IsNot Nothing Then
                RemoveHandler mTable.RowChanged, AddressOf TableChanged
                RemoveHandler mTable.RowDeleted, AddressOf TableChanged
                RemoveHandler mTable.TableCleared, AddressOf TableCleared
            End If
            ' Anything but a DataTable leaves the grid unbound in this stub, whereas MultiRow also
            ' binds other list sources such as a DataView or a BindingSource.
            mTable = TryCast(value, DataTable)
            If mTable IsNot Nothing Then
                AddHandler mTable.RowChanged, AddressOf TableChanged
                AddHandler mTable.RowDeleted, AddressOf TableChanged
                AddHandler mTable.TableCleared, AddressOf TableCleared
            End If
            Rebuild()
        End Set
    End Property

    ''' <summary>When True a new, empty record follows the last one; typing in it adds a DataRow.</summary>
    Public Property AllowUserToAddRows As Boolean
        Get
            Return mAllowAdd
        End Get
        Set(value As Boolean)
            mAllowAdd = value
            Rebuild()
        End Set
    End Property

    Public Property [ReadOnly] As Boolean
        Get
            Return mReadOnly
        End Get
        Set(value As Boolean)
            mReadOnly = value
            Rebuild()
        End Set
    End Property

    Public ReadOnly Property Rows As ReadOnlyCollection(Of Row)
        Get
            Return New ReadOnlyCollection(Of Row)(mRows)
        End Get
    End Property

    Public ReadOnly Property SelectedRows As ReadOnlyCollection(Of Row)
        Get
            Return New ReadOnlyCollection(Of Row)(mSelected)
        End Get
    End Property

    Default Public ReadOnly Property Item(rowIndex As Integer, cellIndex As Integer) As Cell
        Get
            Return mRows(rowIndex).Cells(cellIndex)
        End Get
    End Property

    ''' <summary>One column for each cell of the template's Row, in Cells order.</summary>
    Public ReadOnly Property Columns As ReadOnlyCollection(Of Column)
        Get
            Dim list As New List(Of Column)
            If mTemplate IsNot Nothing Then
                For Each c In mTemplate.Row.Cells
                    list.Add(New Column(c.Name))
                Next
            End If
            Return New ReadOnlyCollection(Of Column)(list)
        End Get
    End Property

    Public Class Column
        Public ReadOnly Property Name As String

        Friend Sub New(name As String)
            Me.Name = name
        End Sub
    End Class

    Private Sub Rebuild()
        If mInit Then Return
        CloseEditor()
        mRows.Clear()
        mSelected.Clear()
        If mTable IsNot Nothing Then
            For Each drv As DataRowView In mTable.DefaultView
                AddRow(drv.Row)
            Next
        End If
        If mAllowAdd AndAlso Not mReadOnly Then AddRow(Nothing)
        mCurRow = -1
        mCurCell = -1
        If mRows.Count > 0 Then
            Dim order = TabOrder()
            If order.Count > 0 Then
                mCurRow = 0
                mCurCell = order(0)
            End If
        End If
        UpdateScrollSize()
        Invalidate()
    End Sub

    Private Function AddRow(dr As DataRow) As Row
        Dim r As New Row With {.Grid = Me, .DataRow = dr, .IsNewRow = (dr Is Nothing), .Index = mRows.Count}
        If mTemplate IsNot Nothing Then
            r.Height = mTemplate.Row.Height
            r.Width = mTemplate.Row.Width
            r.BackColor = mTemplate.Row.BackColor
            For Each c In mTemplate.Row.Cells
                r.Cells.Add(c.CloneFor(r))
            Next
        End If
        mRows.Add(r)
        Return r
    End Function

    Private Sub TableChanged(sender As Object, e As DataRowChangeEventArgs)
        If mSyncing Then Return
        If e.Action = DataRowAction.Change Then Invalidate() Else Rebuild()
    End Sub

    Private Sub TableCleared(sender As Object, e As DataTableClearEventArgs)
        If Not mSyncing Then Rebuild()
    End Sub

    ''' <summary>The new record gets its first value: it becomes a DataRow of the table, a fresh
    ''' new record follows it, and DefaultValuesNeeded lets the form fill it.</summary>
    Friend Sub CommitNewRow(r As Row)
        r.IsNewRow = False
        If mTable IsNot Nothing Then
            mSyncing = True
            Try
                r.DataRow = mTable.NewRow()
                mTable.Rows.Add(r.DataRow)
            Finally
                mSyncing = False
            End Try
        End If
        AddRow(Nothing)
        UpdateScrollSize()
        RaiseEvent DefaultValuesNeeded(Me, New RowEventArgs(r))
        Invalidate()
    End Sub

    ''' <summary>A value set from code shows at once, in the open editor too.</summary>
    Friend Sub OnCellValueSet(c As Cell)
        If mEditor IsNot Nothing AndAlso c Is CurrentCell Then
            mSettingEditor = True
            SetEditorValue(c)
            mSettingEditor = False
        End If
        Invalidate()
    End Sub

    Private Sub DeleteSelectedRows()
        For Each r In mSelected.ToArray()
            If r.IsNewRow Then Continue For
            Dim e As New RowCancelEventArgs()
            RaiseEvent UserDeletingRow(Me, e)
            If e.Cancel Then Continue For
            mSyncing = True
            Try
                If r.DataRow IsNot Nothing Then r.DataRow.Delete()
            Finally
                mSyncing = False
            End Try
            mRows.Remove(r)
            mSelected.Remove(r)
        Next
        mSelected.Clear()
        For i = 0 To mRows.Count - 1
            mRows(i).Index = i
        Next
        If mCurRow >= mRows.Count Then mCurRow = mRows.Count - 1
        If mCurRow < 0 Then mCurCell = -1
        UpdateScrollSize()
        Invalidate()
    End Sub

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        mInit = True
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
        mInit = False
        Rebuild()
    End Sub

#End Region

#Region "Current cell and editing"

    Public ReadOnly Property CurrentCell As Cell
        Get
            If mCurRow < 0 OrElse mCurRow >= mRows.Count OrElse mCurCell < 0 Then Return Nothing
            Return mRows(mCurRow).Cells(mCurCell)
        End Get
    End Property

    Public Property CurrentCellPosition As CellPosition
        Get
            Return New CellPosition(mCurRow, mCurCell)
        End Get
        Set(value As CellPosition)
            If Not EndEdit() Then Return
            mCurRow = value.RowIndex
            mCurCell = value.CellIndex
            mSelected.Clear()
            EnsureVisible()
            Invalidate()
        End Set
    End Property

    ''' <summary>True while the grid or its cell editor has the focus.</summary>
    Public Shadows ReadOnly Property Focused As Boolean
        Get
            Return ContainsFocus
        End Get
    End Property

    Public ReadOnly Property ShortcutKeyManager As New KeyBindings

    ''' <summary>The actions bound to keys; Register replaces an existing binding.</summary>
    Public Class KeyBindings
        Private ReadOnly mMap As New Dictionary(Of Keys, IAction)

        Public Sub Register(action As IAction, keys As Keys)
            mMap(keys) = action
        End Sub

        Public Sub Unregister(keys As Keys)
            mMap.Remove(keys)
        End Sub

        Friend Function Find(keys As Keys) As IAction
            Dim a As IAction = Nothing
            mMap.TryGetValue(keys, a)
            Return a
        End Function
    End Class

    Public ReadOnly Property IsCurrentCellInEditMode As Boolean
        Get
            Return mEditor IsNot Nothing
        End Get
    End Property

    Public ReadOnly Property IsCurrentCellDirty As Boolean
        Get
            Return mEditor IsNot Nothing AndAlso mDirty
        End Get
    End Property

    Public Sub NotifyCurrentCellDirty(dirty As Boolean)
        If mEditor IsNot Nothing Then mDirty = dirty
    End Sub

    Private Function CanEdit(c As Cell) As Boolean
        If c Is Nothing OrElse mReadOnly OrElse c.ReadOnly OrElse Not c.Visible Then Return False
        Return TypeOf c Is TextBoxCell OrElse TypeOf c Is ComboBoxCell
    End Function

    ''' <summary>Opens an editor over the current cell; False where the cell cannot be edited.</summary>
    Public Function BeginEdit(selectAll As Boolean) As Boolean
        If mEditor IsNot Nothing Then Return True
        Dim c = CurrentCell
        If Not CanEdit(c) Then Return False
        Dim font = If(c.Style IsNot Nothing AndAlso c.Style.Font IsNot Nothing, c.Style.Font, Me.Font)
        If TypeOf c Is ComboBoxCell Then
            Dim combo = CType(c, ComboBoxCell)
            Dim cb As New ComboBox With {.Font = font, .FlatStyle = FlatStyle.Flat,
                .DropDownStyle = If(combo.DropDownStyle = MultiRowComboBoxStyle.DropDownList, ComboBoxStyle.DropDownList, ComboBoxStyle.DropDown)}
            mEditor = cb
            Controls.Add(cb)
            If combo.DataSource IsNot Nothing Then
                cb.DisplayMember = combo.DisplayMember
                cb.ValueMember = combo.ValueMember
                cb.DataSource = combo.DataSource
            Else
                cb.Items.AddRange(combo.Items.ToArray())
            End If
            AddHandler cb.SelectedIndexChanged, AddressOf EditorChanged
            AddHandler cb.TextChanged, AddressOf EditorChanged
        Else
            Dim multi = c.Style IsNot Nothing AndAlso c.Style.Multiline = MultiRowTriState.True
            Dim tb As New TextBox With {.Font = font, .BorderStyle = BorderStyle.None, .Multiline = multi,
                .MaxLength = If(CType(c, TextBoxCell).MaxLength > 0, CType(c, TextBoxCell).MaxLength, 32767)}
            If c.Style IsNot Nothing Then tb.ImeMode = c.Style.ImeMode
            mEditor = tb
            Controls.Add(tb)
            AddHandler tb.TextChanged, AddressOf EditorChanged
        End If
        EnsureVisible()
        Dim rc = CellBounds(mCurRow, mCurCell)
        rc.Inflate(-2, -2)
        mEditor.Bounds = rc
        mSettingEditor = True
        SetEditorValue(c)
        mSettingEditor = False
        mDirty = False
        mEditor.Focus()
        If selectAll AndAlso TypeOf mEditor Is TextBox Then CType(mEditor, TextBox).SelectAll()
        Return True
    End Function

    Private Sub SetEditorValue(c As Cell)
        Dim v = c.Value
        If TypeOf mEditor Is ComboBox Then
            Dim cb = CType(mEditor, ComboBox)
            If cb.DataSource IsNot Nothing Then
                If IsDBNull(v) OrElse v Is Nothing Then cb.SelectedIndex = -1 Else cb.SelectedValue = v
            Else
                cb.SelectedIndex = If(IsDBNull(v) OrElse v Is Nothing, -1, cb.Items.IndexOf(v))
                If cb.DropDownStyle = ComboBoxStyle.DropDown Then cb.Text = If(IsDBNull(v) OrElse v Is Nothing, "", v.ToString())
            End If
        Else
            mEditor.Text = If(IsDBNull(v) OrElse v Is Nothing, "", If(TypeOf v Is Date, c.DisplayText, v.ToString()))
        End If
    End Sub

    Private Sub EditorChanged(sender As Object, e As EventArgs)
        If Not mSettingEditor Then mDirty = True
    End Sub

    ''' <summary>Commits the editor's value to the cell. A value the bound column cannot take raises
    ''' DataError and the edit is dropped.</summary>
    Public Function EndEdit() As Boolean
        If mEditor Is Nothing Then Return True
        Dim c = CurrentCell
        If mDirty Then
            Dim v As Object
            Dim cb = TryCast(mEditor, ComboBox)
            If cb Is Nothing Then
                v = mEditor.Text
            ElseIf cb.DataSource IsNot Nothing Then
                v = cb.SelectedValue
            ElseIf cb.DropDownStyle = ComboBoxStyle.DropDownList Then
                v = cb.SelectedItem
            Else
                v = cb.Text
            End If
            ' These args carry neither the cell nor the typed value in this stub, so a handler can
            ' only cancel, whereas MultiRow's CellValidatingEventArgs give the row, the cell and
            ' the formatted value.
            Dim ev As New CellValidatingEventArgs()
            RaiseEvent CellValidating(Me, ev)
            If ev.Cancel Then Return False
            CloseEditor()
            Try
                c.Value = v
            Catch ex As Exception
                RaiseEvent DataError(Me, New DataErrorEventArgs(ex))
                Invalidate()
                Return False
            End Try
        Else
            CloseEditor()
        End If
        Invalidate()
        Return True
    End Function

    Friend Sub CancelEditCore()
        CloseEditor()
        Invalidate()
    End Sub

    Private Sub CloseEditor()
        If mEditor Is Nothing Then Return
        Dim ed = mEditor
        Dim hadFocus = ed.ContainsFocus
        mEditor = Nothing
        mDirty = False
        Controls.Remove(ed)
        ed.Dispose()
        If hadFocus Then Focus()
    End Sub

    ''' <summary>Cell indexes of the template's Row that Tab visits, by TabIndex.</summary>
    Private Function TabOrder() As List(Of Integer)
        Dim list As New List(Of Integer)
        If mTemplate Is Nothing Then Return list
        Dim cells = mTemplate.Row.Cells
        For i = 0 To cells.Count - 1
            If cells(i).CanBeCurrent AndAlso cells(i).TabStop Then list.Add(i)
        Next
        Return list.OrderBy(Function(i) cells(i).TabIndex).ThenBy(Function(i) i).ToList()
    End Function

    ''' <summary>Moves to the next (or previous) cell in tab order, across records; False past the ends.</summary>
    Private Function MoveTab(forward As Boolean) As Boolean
        Dim order = TabOrder()
        If order.Count = 0 OrElse mRows.Count = 0 Then Return False
        Dim pos = order.IndexOf(mCurCell)
        Dim r = mCurRow
        If forward Then
            pos += 1
            If pos >= order.Count Then pos = 0 : r += 1
        Else
            pos -= 1
            If pos < 0 Then pos = order.Count - 1 : r -= 1
        End If
        If r < 0 OrElse r >= mRows.Count Then Return False
        CurrentCellPosition = New CellPosition(r, order(pos))
        Return True
    End Function

    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        Dim action = ShortcutKeyManager.Find(keyData)
        If action IsNot Nothing AndAlso action.CanExecute(Me) Then
            action.Execute(Me)
            Return True
        End If
        If mEditor Is Nothing Then
            Select Case keyData
                Case Keys.Delete
                    If mSelected.Count > 0 Then DeleteSelectedRows() : Return True
                Case Keys.F2
                    BeginEdit(False) : Return True
                Case Keys.Up, Keys.Down
                    Dim r = mCurRow + If(keyData = Keys.Up, -1, 1)
                    If r >= 0 AndAlso r < mRows.Count Then CurrentCellPosition = New CellPosition(r, mCurCell)
                    Return True
            End Select
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    Protected Overrides Function ProcessDialogKey(keyData As Keys) As Boolean
        If (keyData And Keys.KeyCode) = Keys.Tab AndAlso (keyData And (Keys.Control Or Keys.Alt)) = Keys.None Then
            Dim forward = (keyData And Keys.Shift) = Keys.None
            If Not EndEdit() Then Return True
            If MoveTab(forward) Then Return True
            If Parent IsNot Nothing Then Parent.SelectNextControl(Me, forward, True, True, True)
            Return True
        End If
        Return MyBase.ProcessDialogKey(keyData)
    End Function

    Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
        MyBase.OnKeyPress(e)
        If e.Handled OrElse mEditor IsNot Nothing OrElse Char.IsControl(e.KeyChar) Then Return
        If BeginEdit(False) AndAlso TypeOf mEditor Is TextBox Then
            Dim tb = CType(mEditor, TextBox)
            tb.Text = e.KeyChar
            tb.SelectionStart = tb.TextLength
            e.Handled = True
        End If
    End Sub

#End Region

#Region "Layout, mouse and painting"

    Private ReadOnly Property HeaderHeight As Integer
        Get
            If mTemplate Is Nothing Then Return 0
            Return mTemplate.ColumnHeaders.Sum(Function(s) s.Height)
        End Get
    End Property

    Private Function RowTop(rowIndex As Integer) As Integer
        Dim y = HeaderHeight
        For i = 0 To rowIndex - 1
            y += mRows(i).Height
        Next
        Return y
    End Function

    ''' <summary>A cell's rectangle in client coordinates (scrolling applied).</summary>
    Private Function CellBounds(rowIndex As Integer, cellIndex As Integer) As Rectangle
        Dim c = mRows(rowIndex).Cells(cellIndex)
        Return New Rectangle(c.Location.X + AutoScrollPosition.X, RowTop(rowIndex) + c.Location.Y + AutoScrollPosition.Y, c.Size.Width, c.Size.Height)
    End Function

    Private Sub UpdateScrollSize()
        If mTemplate Is Nothing Then
            AutoScrollMinSize = Size.Empty
            Return
        End If
        Dim w = Math.Max(mTemplate.Row.Width, If(mTemplate.ColumnHeaders.Count = 0, 0, mTemplate.ColumnHeaders.Max(Function(s) s.Width)))
        AutoScrollMinSize = New Size(w, RowTop(mRows.Count))
    End Sub

    Private Sub EnsureVisible()
        If mCurRow < 0 OrElse mCurCell < 0 OrElse mCurRow >= mRows.Count Then Return
        Dim c = mRows(mCurRow).Cells(mCurCell)
        Dim x = c.Location.X, y = RowTop(mCurRow) + c.Location.Y
        Dim sx = -AutoScrollPosition.X, sy = -AutoScrollPosition.Y
        Dim top = sy + HeaderHeight
        If y < top Then sy = y - HeaderHeight
        If y + c.Size.Height > sy + ClientSize.Height Then sy = y + c.Size.Height - ClientSize.Height
        If x < sx Then sx = x
        If x + c.Size.Width > sx + ClientSize.Width Then sx = Math.Min(x, x + c.Size.Width - ClientSize.Width)
        AutoScrollPosition = New Point(Math.Max(0, sx), Math.Max(0, sy))
    End Sub

    Private Function HitTest(p As Point, ByRef rowIndex As Integer, ByRef cellIndex As Integer) As Boolean
        If p.Y < HeaderHeight Then Return False
        Dim ox = AutoScrollPosition.X, oy = AutoScrollPosition.Y
        For r = 0 To mRows.Count - 1
            Dim top = RowTop(r) + oy
            If p.Y < top OrElse p.Y >= top + mRows(r).Height Then Continue For
            Dim cells = mRows(r).Cells
            For i = cells.Count - 1 To 0 Step -1
                Dim c = cells(i)
                If Not c.Visible Then Continue For
                If New Rectangle(c.Location.X + ox, top + c.Location.Y, c.Size.Width, c.Size.Height).Contains(p) Then
                    rowIndex = r
                    cellIndex = i
                    Return True
                End If
            Next
        Next
        Return False
    End Function

    Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
        MyBase.OnMouseDown(e)
        Focus()
        Dim r, i As Integer
        If e.Button <> MouseButtons.Left OrElse Not HitTest(e.Location, r, i) Then Return
        Dim c = mRows(r).Cells(i)
        If TypeOf c Is RowHeaderCell Then
            If Not EndEdit() Then Return
            If (ModifierKeys And Keys.Control) = Keys.None Then mSelected.Clear()
            If Not mSelected.Contains(mRows(r)) Then mSelected.Add(mRows(r))
            Dim order = TabOrder()
            mCurRow = r
            If order.Count > 0 Then mCurCell = order(0)
            Invalidate()
            Return
        End If
        If c.CanBeCurrent AndAlso (r <> mCurRow OrElse i <> mCurCell) Then
            If Not EndEdit() Then Return
            CurrentCellPosition = New CellPosition(r, i)
        End If
        If Not mReadOnly AndAlso Not c.ReadOnly Then
            If TypeOf c Is CheckBoxCell Then
                c.Value = Not (TypeOf c.Value Is Boolean AndAlso CBool(c.Value))
            ElseIf TypeOf c Is RadioGroupCell Then
                Dim item = RadioItemAt(CType(c, RadioGroupCell), CellBounds(r, i), e.Location)
                If item >= 0 Then c.Value = item
            End If
        End If
        RaiseEvent CellClick(Me, New CellEventArgs(r, c.Name))
        If c Is CurrentCell Then BeginEdit(False)
    End Sub

    Protected Overrides Sub OnScroll(se As ScrollEventArgs)
        MyBase.OnScroll(se)
        Invalidate()
    End Sub

    Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
        EndEdit()
        MyBase.OnMouseWheel(e)
        Invalidate()
    End Sub

    Private Shared Function RadioItemRect(cell As RadioGroupCell, bounds As Rectangle, index As Integer) As Rectangle
        Dim cols = Math.Max(1, cell.ColumnCount)
        Dim lines = Math.Max(1, (cell.Items.Count + cols - 1) \ cols)
        Dim w = bounds.Width \ cols, h = bounds.Height \ lines
        Return New Rectangle(bounds.X + (index Mod cols) * w, bounds.Y + (index \ cols) * h, w, h)
    End Function

    Private Shared Function RadioItemAt(cell As RadioGroupCell, bounds As Rectangle, p As Point) As Integer
        For i = 0 To cell.Items.Count - 1
            If RadioItemRect(cell, bounds, i).Contains(p) Then Return i
        Next
        Return -1
    End Function

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim g = e.Graphics
        If mTemplate Is Nothing Then Return
        Dim ox = AutoScrollPosition.X, oy = AutoScrollPosition.Y
        Dim top = HeaderHeight + oy
        For r = 0 To mRows.Count - 1
            Dim row = mRows(r)
            If top > ClientSize.Height Then Exit For
            If top + row.Height >= HeaderHeight Then
                Dim selected = mSelected.Contains(row)
                For i = 0 To row.Cells.Count - 1
                    Dim c = row.Cells(i)
                    If Not c.Visible Then Continue For
                    Dim rc As New Rectangle(c.Location.X + ox, top + c.Location.Y, c.Size.Width, c.Size.Height)
                    PaintCell(g, c, rc, row, r, i, selected)
                    If r = mCurRow AndAlso i = mCurCell AndAlso mEditor Is Nothing Then
                        Using p As New Pen(SystemColors.Highlight, 2)
                            g.DrawRectangle(p, rc.X + 1, rc.Y + 1, rc.Width - 2, rc.Height - 2)
                        End Using
                    End If
                Next
            End If
            top += row.Height
        Next
        Dim y = 0
        For Each s In mTemplate.ColumnHeaders
            g.FillRectangle(SystemBrushes.Control, 0, y, ClientSize.Width, s.Height)
            For Each c In s.Cells
                If c.Visible Then PaintCell(g, c, New Rectangle(c.Location.X + ox, y + c.Location.Y, c.Size.Width, c.Size.Height), Nothing, -1, -1, False)
            Next
            y += s.Height
        Next
    End Sub

    Private Sub PaintCell(g As Graphics, c As Cell, rc As Rectangle, row As Row, rowIndex As Integer, cellIndex As Integer, selected As Boolean)
        Dim st = If(c.Style, New CellStyle)
        Dim back As Color
        If selected AndAlso Not TypeOf c Is HeaderCell Then
            back = SystemColors.Highlight
        ElseIf Not st.BackColor.IsEmpty Then
            back = st.BackColor
        ElseIf row IsNot Nothing AndAlso Not row.BackColor.IsEmpty Then
            back = row.BackColor
        ElseIf TypeOf c Is HeaderCell Then
            back = SystemColors.Control
        ElseIf TypeOf c Is LabelCell Then
            back = Color.Transparent
        Else
            back = Color.White
        End If
        Using b As New SolidBrush(back)
            g.FillRectangle(b, rc)
        End Using
        Dim fore = If(selected AndAlso Not TypeOf c Is HeaderCell, SystemColors.HighlightText, st.ForeColor)
        If fore.IsEmpty AndAlso row IsNot Nothing Then fore = row.DefaultCellStyle.ForeColor
        If fore.IsEmpty Then fore = Color.Black
        Dim font = If(st.Font, Me.Font)
        If TypeOf c Is CheckBoxCell Then
            Dim box As New Rectangle(rc.X + (rc.Width - 13) \ 2, rc.Y + (rc.Height - 13) \ 2, 13, 13)
            ControlPaint.DrawCheckBox(g, box, If(TypeOf c.Value Is Boolean AndAlso CBool(c.Value), ButtonState.Checked, ButtonState.Normal) Or ButtonState.Flat)
        ElseIf TypeOf c Is RadioGroupCell Then
            Dim rg = CType(c, RadioGroupCell)
            Dim v = c.Value
            For i = 0 To rg.Items.Count - 1
                Dim ir = RadioItemRect(rg, rc, i)
                Dim isChecked = Not IsDBNull(v) AndAlso v IsNot Nothing AndAlso CInt(v) = i
                ControlPaint.DrawRadioButton(g, ir.X + 2, ir.Y + (ir.Height - 12) \ 2, 12, 12, If(isChecked, ButtonState.Checked, ButtonState.Normal) Or ButtonState.Flat)
                TextRenderer.DrawText(g, rg.Items(i).ToString(), font, New Rectangle(ir.X + 16, ir.Y, ir.Width - 16, ir.Height), fore, TextFormatFlags.VerticalCenter Or TextFormatFlags.Left)
            Next
        Else
            Dim v = c.Value
            If rowIndex >= 0 Then
                Dim fe As New CellFormattingEventArgs(rowIndex, c.Name, v)
                RaiseEvent CellFormatting(Me, fe)
                v = fe.Value
            End If
            Dim text = c.FormatValue(v)
            If text <> "" Then
                Dim flags = TextFormatFlags.NoPrefix
                Dim wrap = TypeOf c Is HeaderCell OrElse TypeOf c Is LabelCell OrElse st.Multiline = MultiRowTriState.True OrElse st.WordWrap = MultiRowTriState.True
                flags = flags Or If(wrap, TextFormatFlags.WordBreak, TextFormatFlags.SingleLine)
                Dim align = st.TextAlign
                If align = MultiRowContentAlignment.NotSet Then align = If(TypeOf c Is HeaderCell, MultiRowContentAlignment.MiddleCenter, MultiRowContentAlignment.MiddleLeft)
                ' Only these four alignments set flags in this stub; any other value gets no
                ' alignment flag, so its text draws at the top left, whereas MultiRow places text
                ' at each alignment it defines.
                Select Case align
                    Case MultiRowContentAlignment.TopLeft : flags = flags Or TextFormatFlags.Top Or TextFormatFlags.Left
                    Case MultiRowContentAlignment.MiddleLeft : flags = flags Or TextFormatFlags.VerticalCenter Or TextFormatFlags.Left
                    Case MultiRowContentAlignment.MiddleCenter : flags = flags Or TextFormatFlags.VerticalCenter Or TextFormatFlags.HorizontalCenter
                    Case MultiRowContentAlignment.MiddleRight : flags = flags Or TextFormatFlags.VerticalCenter Or TextFormatFlags.Right
                End Select
                Dim tr = rc
                tr.Inflate(-2, -1)
                TextRenderer.DrawText(g, text, font, tr, fore, flags)
            End If
        End If
        If st.Border Is Nothing Then
            Using p As New Pen(If(TypeOf c Is HeaderCell, SystemColors.ControlDark, Color.LightGray))
                g.DrawRectangle(p, rc.X, rc.Y, rc.Width - 1, rc.Height - 1)
            End Using
        Else
            Dim bd = st.Border
            PaintLine(g, bd.Top, rc.Left, rc.Top, rc.Right - 1, rc.Top, 0, 1)
            PaintLine(g, bd.Bottom, rc.Left, rc.Bottom - 1, rc.Right - 1, rc.Bottom - 1, 0, -1)
            PaintLine(g, bd.Left, rc.Left, rc.Top, rc.Left, rc.Bottom - 1, 1, 0)
            PaintLine(g, bd.Right, rc.Right - 1, rc.Top, rc.Right - 1, rc.Bottom - 1, -1, 0)
            PaintLine(g, bd.DiagonalDown, rc.Left, rc.Top, rc.Right - 1, rc.Bottom - 1, 0, 0)
        End If
    End Sub

    ''' <summary>Draws one border side; a Double line gets a second stroke 2 px inwards (dx, dy).</summary>
    Private Shared Sub PaintLine(g As Graphics, l As Line, x1 As Integer, y1 As Integer, x2 As Integer, y2 As Integer, dx As Integer, dy As Integer)
        ' Any style other than None and Double draws as a one-pixel solid line in this stub,
        ' whereas MultiRow draws each of its line styles as named.
        If l.Style = LineStyle.None Then Return
        Using p As New Pen(If(l.Color.IsEmpty, Color.Black, l.Color))
            g.DrawLine(p, x1, y1, x2, y2)
            If l.Style = LineStyle.Double Then g.DrawLine(p, x1 + 2 * dx, y1 + 2 * dy, x2 + 2 * dx, y2 + 2 * dy)
        End Using
    End Sub

#End Region

End Class

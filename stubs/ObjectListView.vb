' Stand-in for BrightIdeasSoftware.ObjectListView, an outside list view library that no registry serves here.
' Written from what the program's Form1 code and designer call, not from the library: a ListView that shows
' model objects as rows through its columns' aspects, keeps check boxes bound to a model member, raises
' SelectionChanged, ItemsChanged, cell editing, cell tooltip and drop events, shows the image a
' MappedImageRenderer maps to a cell value and an empty-list message. Look-only designer members are
' plain properties.
Imports System.ComponentModel
Imports System.Globalization
Imports System.Reflection

Namespace BrightIdeasSoftware

    Public Delegate Function AspectGetterDelegate(rowObject As Object) As Object

    ''' <summary>Reads and writes a named property or public field of a model object.</summary>
    Friend Module Munger
        Private Const Flags As BindingFlags = BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.IgnoreCase

        Function GetMember(model As Object, name As String) As Object
            If model Is Nothing OrElse String.IsNullOrEmpty(name) Then Return Nothing
            Dim p As PropertyInfo = model.GetType().GetProperty(name, Flags)
            If p IsNot Nothing Then Return p.GetValue(model, Nothing)
            Dim f As FieldInfo = model.GetType().GetField(name, Flags)
            If f IsNot Nothing Then Return f.GetValue(model)
            Return Nothing
        End Function

        Sub SetMember(model As Object, name As String, value As Object)
            If model Is Nothing OrElse String.IsNullOrEmpty(name) Then Return
            Dim p As PropertyInfo = model.GetType().GetProperty(name, Flags)
            If p IsNot Nothing AndAlso p.CanWrite Then
                p.SetValue(model, ConvertTo(value, p.PropertyType), Nothing)
                Return
            End If
            Dim f As FieldInfo = model.GetType().GetField(name, Flags)
            If f IsNot Nothing Then f.SetValue(model, ConvertTo(value, f.FieldType))
        End Sub

        Private Function ConvertTo(value As Object, target As Type) As Object
            If value Is Nothing OrElse target.IsInstanceOfType(value) Then Return value
            Dim inner As Type = If(Nullable.GetUnderlyingType(target), target)
            If inner Is GetType(Boolean) AndAlso TypeOf value Is CheckState Then
                If CType(value, CheckState) = CheckState.Indeterminate Then Return Nothing
                Return CType(value, CheckState) = CheckState.Checked
            End If
            Return Convert.ChangeType(value, inner, CultureInfo.InvariantCulture)
        End Function

        Function IsTrue(value As Object) As Boolean
            If value Is Nothing Then Return False
            If TypeOf value Is Boolean Then Return CBool(value)
            If TypeOf value Is CheckState Then Return CType(value, CheckState) = CheckState.Checked
            Return False
        End Function
    End Module

    Public Class OLVColumn
        Inherits ColumnHeader

        Public Property AspectName As String
        Public Property AspectGetter As AspectGetterDelegate
        Public Property Renderer As BaseRenderer
        Public Property IsEditable As Boolean = True
        Public Property IsVisible As Boolean = True
        Public Property CheckBoxes As Boolean
        Public Property FillsFreeSpace As Boolean
        Public Property ToolTipText As String
        Public Property CellPadding As Rectangle?
        Public Property Sortable As Boolean = True
        Public Property Groupable As Boolean = True
        Public Property Searchable As Boolean = True
        Public Property UseFiltering As Boolean = True
        Public Property Hideable As Boolean = True
        Public Property AutoCompleteEditor As Boolean = True
        Public Property AutoCompleteEditorMode As AutoCompleteMode
        Public Property MinimumWidth As Integer = -1
        Public Property MaximumWidth As Integer = -1
        Public Property HeaderTextAlign As HorizontalAlignment?
        Public Property ShowTextInHeader As Boolean = True
        Public Property ImageAspectName As String
        Public Property HeaderImageKey As String

        Public Function GetValue(rowObject As Object) As Object
            If AspectGetter IsNot Nothing Then Return AspectGetter(rowObject)
            Return GetMember(rowObject, AspectName)
        End Function

        Public Sub PutValue(rowObject As Object, newValue As Object)
            SetMember(rowObject, AspectName, newValue)
            Dim olv = TryCast(ListView, ObjectListView)
            If olv IsNot Nothing Then olv.RefreshObject(rowObject)
        End Sub

        Public Sub PutCheckState(rowObject As Object, state As CheckState)
            PutValue(rowObject, state)
        End Sub
    End Class

    Public Class ObjectListView
        Inherits ListView
        Implements ISupportInitialize

        Public Enum CellEditActivateMode
            None
            SingleClick
        End Enum

        Public Enum ColumnSelectBehaviour
            None
        End Enum

        Public Event SelectionChanged As EventHandler
        Public Event ItemsChanged As EventHandler(Of ItemsChangedEventArgs)
        Public Event CellClick As EventHandler(Of CellClickEventArgs)
        Public Event CellEditStarting As EventHandler(Of CellEditEventArgs)
        Public Event CellEditValidating As EventHandler(Of CellEditEventArgs)
        Public Event CellEditFinishing As EventHandler(Of CellEditEventArgs)
        Public Event CellToolTipShowing As EventHandler(Of ToolTipShowingEventArgs)
        Public Event CanDrop As EventHandler(Of OlvDropEventArgs)
        Public Event Dropped As EventHandler(Of OlvDropEventArgs)

        Private ReadOnly allCols As New List(Of OLVColumn)
        Private ReadOnly emptyLabel As New Label With {.TextAlign = ContentAlignment.MiddleCenter, .AllowDrop = True}
        Private ReadOnly tipTimer As New Timer With {.Interval = 400}
        Private rebuilding As Boolean
        Private suppressSelection As Boolean
        Private selectionPending As Boolean
        Private lastSelection As String = ""
        Private tipCell As Point = New Point(-1, -1)
        Private editArgs As CellEditEventArgs
        Private editFinishing As Boolean

        Public Sub New()
            View = System.Windows.Forms.View.Details
            AddHandler emptyLabel.DragEnter, Sub(s, e) OnDragEnter(e)
            AddHandler emptyLabel.DragOver, Sub(s, e) OnDragOver(e)
            AddHandler emptyLabel.DragDrop, Sub(s, e) OnDragDrop(e)
            AddHandler tipTimer.Tick, AddressOf ShowCellToolTip
        End Sub

#Region "Designer and look-only members"
        Public ReadOnly Property AllColumns As List(Of OLVColumn)
            Get
                Return allCols
            End Get
        End Property
        Public Property CheckedAspectName As String
        Public Property CellEditActivation As CellEditActivateMode
        Public Property EmptyListMsgFont As Font
        Public Shadows Property OwnerDraw As Boolean
        Public Property RowHeight As Integer = -1
        Public ReadOnly Property CellToolTip As New ToolTipControl
        Public ReadOnly Property HeaderToolTip As New ToolTipControl
        Public Property HotItemStyle As HotItemStyle
        Public ReadOnly Property OverlayImage As New ImageOverlay
        Public ReadOnly Property OverlayText As New TextOverlay
        Public Property AlternateRowBackColor As Color
        Public Property UseAlternatingBackColors As Boolean
        Public Property UseTranslucentSelection As Boolean
        Public Property UseOverlays As Boolean
        Public Property UseCellFormatEvents As Boolean
        Public Property UseExplorerTheme As Boolean
        Public Property UseSubItemCheckBoxes As Boolean
        Public Property ShowImagesOnSubItems As Boolean
        Public Property ShowSortIndicators As Boolean
        Public Property SortGroupItemsByPrimaryColumn As Boolean
        Public Property ShowHeaderInAllViews As Boolean
        Public Property SelectedColumnTint As Color
        Public Property HeaderUsesThemes As Boolean
        Public Property HeaderMaximumHeight As Integer
        Public Property HasCollapsibleGroups As Boolean
        Public Property IsSearchOnSortColumn As Boolean
        Public Property SelectAllOnControlA As Boolean
        Public Property SelectColumnsMenuStaysOpen As Boolean
        Public Property SelectColumnsOnRightClick As Boolean
        Public Property SelectColumnsOnRightClickBehaviour As ColumnSelectBehaviour
        Public Property ShowFilterMenuOnRightClick As Boolean
        Public Property HighlightBackgroundColor As Color
        Public Property HighlightForegroundColor As Color
        Public Property UnfocusedHighlightBackgroundColor As Color
        Public Property UnfocusedHighlightForegroundColor As Color
        Public Property IsSimpleDropSink As Boolean
        Public Property PersistentCheckBoxes As Boolean
        Public Property UpdateSpaceFillingColumnsWhenDraggingColumnDivider As Boolean
        Public Property CanUseApplicationIdle As Boolean = True

        Public Property EmptyListMsg As String
            Get
                Return emptyLabel.Text
            End Get
            Set(value As String)
                emptyLabel.Text = value
                UpdateEmptyMessage()
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            UpdateEmptyMessage()
        End Sub

        ''' <summary>Decorations are look-only here.</summary>
        Public Sub AddDecoration(decoration As Object)
        End Sub

        Public Sub SetupSubItemCheckBoxes()
            UseSubItemCheckBoxes = True
        End Sub
#End Region

#Region "Rows"
        ''' <summary>Replaces the rows with one row per object, keeping selected objects selected.</summary>
        Public Sub SetObjects(collection As IEnumerable)
            Dim oldCount As Integer = Items.Count
            Dim keep As New List(Of Object)
            For Each it As ListViewItem In SelectedItems
                keep.Add(it.Tag)
            Next
            rebuilding = True
            Try
                BeginUpdate()
                Items.Clear()
                If collection IsNot Nothing Then
                    For Each model In collection
                        Dim it As New ListViewItem
                        it.Tag = model
                        FillItem(it)
                        Items.Add(it)
                        If keep.Contains(model) Then it.Selected = True
                    Next
                End If
                EndUpdate()
            Finally
                rebuilding = False
            End Try
            lastSelection = SelectionKey()
            UpdateEmptyMessage()
            RaiseEvent ItemsChanged(Me, New ItemsChangedEventArgs(oldCount, Items.Count))
        End Sub

        ''' <summary>Shows the object's current aspect values again in its row.</summary>
        Public Sub RefreshObject(model As Object)
            For Each it As ListViewItem In Items
                If it.Tag Is model Then
                    rebuilding = True
                    Try
                        FillItem(it)
                    Finally
                        rebuilding = False
                    End Try
                End If
            Next
        End Sub

        Private Sub FillItem(it As ListViewItem)
            Dim model As Object = it.Tag
            While it.SubItems.Count < Columns.Count
                it.SubItems.Add("")
            End While
            For i As Integer = 0 To Columns.Count - 1
                Dim col = TryCast(Columns(i), OLVColumn)
                If col Is Nothing Then Continue For
                Dim value As Object = col.GetValue(model)
                Dim text As String = If(value Is Nothing, "", value.ToString())
                Dim map = TryCast(col.Renderer, MappedImageRenderer)
                If map IsNot Nothing AndAlso i = 0 Then
                    it.ImageKey = AddImage(map, text)
                    text = ""
                ElseIf col.CheckBoxes Then
                    text = ""
                End If
                it.SubItems(i).Text = text
            Next
            If CheckBoxes AndAlso Not String.IsNullOrEmpty(CheckedAspectName) Then
                it.Checked = IsTrue(GetMember(model, CheckedAspectName))
            End If
        End Sub

        ''' <summary>The image a first-column renderer maps to the cell value is shown as the row's image.</summary>
        Private Function AddImage(map As MappedImageRenderer, key As String) As String
            Dim img As Image = Nothing
            If Not map.Map.TryGetValue(key, img) OrElse img Is Nothing Then Return ""
            If SmallImageList Is Nothing Then SmallImageList = New ImageList With {.ImageSize = New Size(16, 16), .ColorDepth = ColorDepth.Depth32Bit}
            If Not SmallImageList.Images.ContainsKey(key) Then SmallImageList.Images.Add(key, img)
            Return key
        End Function

        Public Function GetItemCount() As Integer
            Return Items.Count
        End Function

        Public ReadOnly Property RowHeightEffective As Integer
            Get
                If RowHeight > 0 Then Return RowHeight
                If Items.Count > 0 Then Return GetItemRect(0).Height
                Return Font.Height + 4
            End Get
        End Property

        Public Property TopItemIndex As Integer
            Get
                If TopItem Is Nothing Then Return 0
                Return TopItem.Index
            End Get
            Set(value As Integer)
                If value < 0 OrElse value >= Items.Count Then Return
                Try
                    TopItem = Items(value)
                Catch ex As Exception
                    Items(value).EnsureVisible()
                End Try
            End Set
        End Property

        Protected Overrides Sub OnItemChecked(e As ItemCheckedEventArgs)
            If rebuilding Then Return
            If Not String.IsNullOrEmpty(CheckedAspectName) Then SetMember(e.Item.Tag, CheckedAspectName, e.Item.Checked)
            MyBase.OnItemChecked(e)
        End Sub

        Protected Overrides Sub OnItemCheck(ice As ItemCheckEventArgs)
            If Not rebuilding Then MyBase.OnItemCheck(ice)
        End Sub

        ''' <summary>The empty-list message is a child label, present only while the list is empty.</summary>
        Private Sub UpdateEmptyMessage()
            If Items.Count > 0 OrElse String.IsNullOrEmpty(emptyLabel.Text) Then
                Controls.Remove(emptyLabel)
                Return
            End If
            Dim top As Integer = If(HeaderStyle = ColumnHeaderStyle.None, 0, Font.Height + 8)
            emptyLabel.SetBounds(0, top, Math.Max(0, ClientSize.Width), Math.Max(0, ClientSize.Height - top))
            emptyLabel.Font = If(EmptyListMsgFont, Font)
            emptyLabel.ForeColor = Color.Gray
            emptyLabel.BackColor = BackColor
            Controls.Add(emptyLabel)
            emptyLabel.BringToFront()
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            UpdateEmptyMessage()
        End Sub

        ''' <summary>Rows cleared straight through Items show the message too.</summary>
        Protected Overrides Sub OnInvalidated(e As InvalidateEventArgs)
            MyBase.OnInvalidated(e)
            If (Items.Count = 0) <> (emptyLabel.Parent Is Me) AndAlso IsHandleCreated Then BeginInvoke(New MethodInvoker(AddressOf UpdateEmptyMessage))
        End Sub
#End Region

#Region "Selection"
        Public Property SelectedIndex As Integer
            Get
                If SelectedIndices.Count = 0 Then Return -1
                Return SelectedIndices(0)
            End Get
            Set(value As Integer)
                SelectOnly(value)
            End Set
        End Property

        Public Property SelectedItem As ListViewItem
            Get
                If SelectedItems.Count = 0 Then Return Nothing
                Return SelectedItems(0)
            End Get
            Set(value As ListViewItem)
                SelectOnly(If(value Is Nothing, -1, value.Index))
            End Set
        End Property

        Public Property SelectedObject As Object
            Get
                Return If(SelectedItem Is Nothing, Nothing, SelectedItem.Tag)
            End Get
            Set(value As Object)
                Dim index As Integer = -1
                For Each it As ListViewItem In Items
                    If it.Tag Is value Then index = it.Index : Exit For
                Next
                SelectOnly(index)
            End Set
        End Property

        Public Property SelectedColumn As OLVColumn

        ''' <summary>A selection set by code raises SelectionChanged at once, when it changed.</summary>
        Private Sub SelectOnly(index As Integer)
            suppressSelection = True
            Try
                For Each i As Integer In SelectedIndices.Cast(Of Integer)().ToList()
                    If i <> index Then Items(i).Selected = False
                Next
                If index >= 0 AndAlso index < Items.Count Then
                    Items(index).Selected = True
                    Items(index).Focused = True
                End If
            Finally
                suppressSelection = False
            End Try
            RaiseSelectionIfChanged()
        End Sub

        Private Function SelectionKey() As String
            Return String.Join(",", SelectedIndices.Cast(Of Integer)())
        End Function

        Private Sub RaiseSelectionIfChanged()
            selectionPending = False
            Dim key As String = SelectionKey()
            If key = lastSelection Then Return
            lastSelection = key
            RaiseEvent SelectionChanged(Me, EventArgs.Empty)
        End Sub

        ''' <summary>A selection changed by the user (or an item) is reported once, after the change settles.</summary>
        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If suppressSelection OrElse rebuilding OrElse selectionPending Then Return
            If IsHandleCreated Then
                selectionPending = True
                BeginInvoke(New MethodInvoker(AddressOf RaiseSelectionIfChanged))
            Else
                RaiseSelectionIfChanged()
            End If
        End Sub
#End Region

#Region "Cells"
        ''' <summary>The row under the point (any column) and the column index, or -1.</summary>
        Private Function CellAt(location As Point, ByRef item As ListViewItem) As Integer
            item = Nothing
            For Each it As ListViewItem In Items
                If location.Y >= it.Bounds.Top AndAlso location.Y < it.Bounds.Bottom Then item = it : Exit For
            Next
            If item Is Nothing Then Return -1
            Dim left As Integer = item.Bounds.Left
            For i As Integer = 0 To Columns.Count - 1
                If location.X >= left AndAlso location.X < left + Columns(i).Width Then Return i
                left += Columns(i).Width
            Next
            item = Nothing
            Return -1
        End Function

        Private Function CellBounds(item As ListViewItem, column As Integer) As Rectangle
            Dim left As Integer = item.Bounds.Left
            For i As Integer = 0 To column - 1
                left += Columns(i).Width
            Next
            Return New Rectangle(left, item.Bounds.Top, Columns(column).Width, item.Bounds.Height)
        End Function

        Private downCell As Point = New Point(-1, -1)

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Dim item As ListViewItem = Nothing
            Dim column As Integer = CellAt(e.Location, item)
            downCell = New Point(column, If(item Is Nothing, -1, item.Index))
        End Sub

        ''' <summary>A press and release on the same cell is a cell click, on any column.</summary>
        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            Dim item As ListViewItem = Nothing
            Dim column As Integer = CellAt(e.Location, item)
            If item Is Nothing OrElse column < 0 OrElse downCell <> New Point(column, item.Index) OrElse e.Button <> MouseButtons.Left Then Return
            Dim col = TryCast(Columns(column), OLVColumn)
            SelectedColumn = col
            RaiseEvent CellClick(Me, New CellClickEventArgs(item))
            If CellEditActivation = CellEditActivateMode.SingleClick AndAlso item.ListView Is Me Then BeginInvoke(New Action(Sub() StartCellEdit(item, column)))
        End Sub

        Public ReadOnly Property IsCellEditing As Boolean
            Get
                Return editArgs IsNot Nothing
            End Get
        End Property

        ''' <summary>Opens an editor on the cell: a text box unless the CellEditStarting handler puts its own.</summary>
        Public Sub StartCellEdit(item As ListViewItem, column As Integer)
            Dim col = TryCast(Columns(column), OLVColumn)
            If col Is Nothing OrElse Not col.IsEditable OrElse col.CheckBoxes Then Return
            If IsCellEditing Then FinishCellEdit()
            If item.ListView IsNot Me Then Return
            Dim bounds As Rectangle = CellBounds(item, column)
            Dim value As Object = col.GetValue(item.Tag)
            Dim defaultEditor As New TextBox With {.Text = If(value Is Nothing, "", value.ToString()), .Bounds = bounds}
            Dim args As New CellEditEventArgs(col, defaultEditor, bounds, item) With {.Value = value}
            SelectedColumn = col
            RaiseEvent CellEditStarting(Me, args)
            If args.Cancel OrElse args.Control Is Nothing Then Return
            editArgs = args
            Controls.Add(args.Control)
            args.Control.BringToFront()
            args.Control.Visible = True
            HookEditor(args.Control)
            args.Control.Focus()
        End Sub

        Private Sub HookEditor(c As Control)
            AddHandler c.KeyDown, AddressOf EditorKeyDown
            AddHandler c.Leave, AddressOf EditorLeave
            For Each child As Control In c.Controls
                AddHandler child.KeyDown, AddressOf EditorKeyDown
            Next
        End Sub

        Private Sub UnhookEditor(c As Control)
            RemoveHandler c.KeyDown, AddressOf EditorKeyDown
            RemoveHandler c.Leave, AddressOf EditorLeave
            For Each child As Control In c.Controls
                RemoveHandler child.KeyDown, AddressOf EditorKeyDown
            Next
        End Sub

        Private Sub EditorKeyDown(sender As Object, e As KeyEventArgs)
            If e.KeyCode = Keys.Enter Then
                e.Handled = True
                e.SuppressKeyPress = True
                FinishCellEdit()
            ElseIf e.KeyCode = Keys.Escape Then
                e.Handled = True
                CancelCellEdit()
            End If
        End Sub

        Private Sub EditorLeave(sender As Object, e As EventArgs)
            FinishCellEdit()
        End Sub

        ''' <summary>Ends the edit: CellEditValidating with the editor's value, then CellEditFinishing.</summary>
        Public Sub FinishCellEdit()
            If editArgs Is Nothing OrElse editFinishing Then Return
            editFinishing = True
            Try
                Dim args As CellEditEventArgs = editArgs
                args.NewValue = EditorValue(args.Control)
                RaiseEvent CellEditValidating(Me, args)
                If args.Cancel Then
                    args.Cancel = False
                    Return
                End If
                RaiseEvent CellEditFinishing(Me, args)
                If Not args.Cancel AndAlso args.ListViewItem.ListView Is Me Then args.Column.PutValue(args.RowObject, args.NewValue)
                CloseEditor()
            Finally
                editFinishing = False
            End Try
        End Sub

        Public Sub CancelCellEdit()
            If editArgs Is Nothing Then Return
            CloseEditor()
        End Sub

        Private Sub CloseEditor()
            Dim c As Control = editArgs.Control
            editArgs = Nothing
            UnhookEditor(c)
            Controls.Remove(c)
            If c.Parent Is Nothing Then Focus()
        End Sub

        ''' <summary>The Value an editor declares (spin and date editors), else its Text.</summary>
        Private Shared Function EditorValue(c As Control) As Object
            ' A spin editor takes its typed text into Value first, as its own Enter does; Mono's Value may miss one typed key.
            If TypeOf c Is UpDownBase Then GetType(UpDownBase).GetMethod("ValidateEditText", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, Nothing)
            Dim t As Type = c.GetType()
            While t IsNot Nothing AndAlso t IsNot GetType(Control)
                Dim p As PropertyInfo = t.GetProperty("Value", BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.DeclaredOnly)
                If p IsNot Nothing Then Return p.GetValue(c, Nothing)
                t = t.BaseType
            End While
            Return c.Text
        End Function
#End Region

#Region "Cell tooltips"
        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            Dim item As ListViewItem = Nothing
            Dim column As Integer = CellAt(e.Location, item)
            Dim cell As New Point(column, If(item Is Nothing, -1, item.Index))
            If cell = tipCell Then Return
            tipCell = cell
            CellToolTip.Hide(Me)
            tipTimer.Stop()
            If item IsNot Nothing AndAlso column >= 0 Then tipTimer.Start()
        End Sub

        Protected Overrides Sub OnMouseLeave(e As EventArgs)
            MyBase.OnMouseLeave(e)
            tipTimer.Stop()
            tipCell = New Point(-1, -1)
            CellToolTip.Hide(Me)
        End Sub

        Private Sub ShowCellToolTip(sender As Object, e As EventArgs)
            tipTimer.Stop()
            If tipCell.Y < 0 OrElse tipCell.Y >= Items.Count OrElse tipCell.X < 0 Then Return
            Dim item As ListViewItem = Items(tipCell.Y)
            Dim args As New ToolTipShowingEventArgs(item, CellToolTip)
            RaiseEvent CellToolTipShowing(Me, args)
            If Not String.IsNullOrEmpty(args.Text) Then CellToolTip.Show(args.Text, Me, PointToClient(Cursor.Position) + New Size(12, 18))
        End Sub
#End Region

#Region "Drops"
        Protected Overrides Sub OnDragEnter(drgevent As DragEventArgs)
            MyBase.OnDragEnter(drgevent)
            AskCanDrop(drgevent)
        End Sub

        Protected Overrides Sub OnDragOver(drgevent As DragEventArgs)
            MyBase.OnDragOver(drgevent)
            AskCanDrop(drgevent)
        End Sub

        Private Sub AskCanDrop(drgevent As DragEventArgs)
            Dim args As New OlvDropEventArgs(drgevent)
            RaiseEvent CanDrop(Me, args)
            drgevent.Effect = args.Effect
        End Sub

        Protected Overrides Sub OnDragDrop(drgevent As DragEventArgs)
            MyBase.OnDragDrop(drgevent)
            RaiseEvent Dropped(Me, New OlvDropEventArgs(drgevent))
        End Sub
#End Region

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then tipTimer.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' <summary>Typed access to a list: getters for its columns built from their AspectName.</summary>
    Public Class TypedObjectListView(Of T As Class)
        Private ReadOnly olv As ObjectListView

        Public Sub New(olv As ObjectListView)
            Me.olv = olv
        End Sub

        Public Sub GenerateAspectGetters()
            Const flags As BindingFlags = BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.IgnoreCase
            For Each col As OLVColumn In olv.AllColumns
                If String.IsNullOrEmpty(col.AspectName) Then Continue For
                Dim p As PropertyInfo = GetType(T).GetProperty(col.AspectName, flags)
                Dim f As FieldInfo = GetType(T).GetField(col.AspectName, flags)
                If p IsNot Nothing Then
                    col.AspectGetter = Function(row) If(TypeOf row Is T, p.GetValue(row, Nothing), Nothing)
                ElseIf f IsNot Nothing Then
                    col.AspectGetter = Function(row) If(TypeOf row Is T, f.GetValue(row), Nothing)
                End If
            Next
        End Sub
    End Class

    Public Class EditorRegistry
    End Class

#Region "Renderers, decorations and overlays"
    Public Class BaseRenderer
    End Class

    ''' <summary>Shows the image mapped to the cell's value.</summary>
    Public Class MappedImageRenderer
        Inherits BaseRenderer

        Public ReadOnly Property Map As New Dictionary(Of String, Image)

        Public Sub New()
        End Sub

        Public Sub New(ParamArray keysAndImages() As Object)
            For i As Integer = 0 To keysAndImages.Length - 2 Step 2
                Add(keysAndImages(i).ToString(), TryCast(keysAndImages(i + 1), Image))
            Next
        End Sub

        Public Sub Add(key As String, image As Image)
            Map(key) = image
        End Sub
    End Class

    Public Class MultiImageRenderer
        Inherits BaseRenderer
        Public Property MaximumValue As Integer
        Public Property MaxNumberImages As Integer
    End Class

    Public Class EditingCellBorderDecoration
        Public Sub New(useLightbox As Boolean)
        End Sub
    End Class

    Public Class RowBorderDecoration
        Public Property BorderPen As Pen
        Public Property FillBrush As Brush
        Public Property CornerRounding As Single
    End Class

    Public Class HotItemStyle
        Public Property Decoration As Object
    End Class

    Public Class ImageOverlay
        Public Property Alignment As ContentAlignment
    End Class

    Public Class TextOverlay
        Public Property Alignment As ContentAlignment
        Public Property Text As String
    End Class

    ''' <summary>The tooltip a list shows; drawn with its own colours and font.</summary>
    Public Class ToolTipControl
        Private ReadOnly tip As New ToolTip With {.OwnerDraw = True}
        Private maxWidth As Integer = 600
        Private shownText As String = ""
        Public Property BackColor As Color = SystemColors.Info
        Public Property ForeColor As Color = SystemColors.InfoText
        Public Property Font As Font = Control.DefaultFont
        Public Property IsBalloon As Boolean

        Public Sub New()
            AddHandler tip.Popup, Sub(s, e) e.ToolTipSize = Size.Ceiling(MeasureText(shownText)) + New Size(8, 6)
            AddHandler tip.Draw, AddressOf DrawTip
        End Sub

        Public Sub SetMaxWidth(width As Integer)
            If width > 0 Then maxWidth = width
        End Sub

        Private Function MeasureText(text As String) As SizeF
            Using g As Graphics = Graphics.FromImage(New Bitmap(1, 1))
                Return g.MeasureString(text, Font, maxWidth)
            End Using
        End Function

        Private Sub DrawTip(sender As Object, e As DrawToolTipEventArgs)
            Using back As New SolidBrush(BackColor), fore As New SolidBrush(ForeColor)
                e.Graphics.FillRectangle(back, e.Bounds)
                e.Graphics.DrawString(e.ToolTipText, Font, fore, New RectangleF(4, 3, e.Bounds.Width - 4, e.Bounds.Height - 3))
            End Using
        End Sub

        Friend Sub Show(text As String, owner As Control, location As Point)
            tip.IsBalloon = IsBalloon
            shownText = text
            tip.Show(text, owner, location, 30000)
        End Sub

        Friend Sub Hide(owner As Control)
            tip.Hide(owner)
        End Sub
    End Class
#End Region

#Region "Event arguments"
    Public Class ItemsChangedEventArgs
        Inherits EventArgs
        Public Sub New(oldObjectCount As Integer, newObjectCount As Integer)
            Me.OldObjectCount = oldObjectCount
            Me.NewObjectCount = newObjectCount
        End Sub
        Public ReadOnly Property OldObjectCount As Integer
        Public ReadOnly Property NewObjectCount As Integer
    End Class

    ''' <summary>A cell event of a list: the row it happened on.</summary>
    Public Class CellEventArgs
        Inherits EventArgs
        Public Sub New(item As ListViewItem)
            Me.Item = item
        End Sub
        Public ReadOnly Property Item As ListViewItem
        Public ReadOnly Property RowIndex As Integer
            Get
                Return Item.Index
            End Get
        End Property
    End Class

    Public Class CellClickEventArgs
        Inherits CellEventArgs
        Public Sub New(item As ListViewItem)
            MyBase.New(item)
        End Sub
    End Class

    Public Class CellEditEventArgs
        Inherits EventArgs
        Public Sub New(column As OLVColumn, control As Control, cellBounds As Rectangle, item As ListViewItem)
            Me.Column = column
            Me.Control = control
            Me.CellBounds = cellBounds
            ListViewItem = item
            RowObject = item.Tag
        End Sub
        Public Property Cancel As Boolean
        Public Property Control As Control
        Public ReadOnly Property Column As OLVColumn
        Public ReadOnly Property CellBounds As Rectangle
        Public ReadOnly Property ListViewItem As ListViewItem
        Public ReadOnly Property RowObject As Object
        Public Property Value As Object
        Public Property NewValue As Object
    End Class

    Public Class ToolTipShowingEventArgs
        Inherits CellEventArgs
        Public Sub New(item As ListViewItem, toolTipControl As ToolTipControl)
            MyBase.New(item)
            Me.ToolTipControl = toolTipControl
        End Sub
        Public ReadOnly Property ToolTipControl As ToolTipControl
        Public Property Text As String
    End Class

    Public Class OlvDropEventArgs
        Inherits EventArgs
        Public Sub New(dragEventArgs As DragEventArgs)
            Me.DragEventArgs = dragEventArgs
        End Sub
        Public ReadOnly Property DragEventArgs As DragEventArgs
        Public Property Effect As DragDropEffects = DragDropEffects.None
    End Class
#End Region

End Namespace

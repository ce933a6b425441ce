' Stand-in for the grid control of Telerik UI for WinForms, which no package registry serves: only
' the members that FrmMain calls, written from those calls. It lays out and draws its rows itself.
Namespace Telerik.WinControls.UI

    Public Class RadGridView
        Inherits Control
        Implements ISupportInitialize

        ''' <summary>The width of the expander column of rows that can expand.</summary>
        Private Const ExpanderWidth As Integer = 22
        ''' <summary>What a click inside each rectangle drawn last does.</summary>
        Private ReadOnly clickTargets As New List(Of Tuple(Of Rectangle, Action))
        Private filterEditor As TextBox

        Public ReadOnly Property MasterTemplate As New MasterGridViewTemplate With {.Owner = Me}
        Public ReadOnly Property Relations As New List(Of GridViewRelation)
        Public ReadOnly Property GridViewElement As New RadGridViewElement
        Public ReadOnly Property TableElement As New GridTableElement
        Public Property [ReadOnly] As Boolean

        Public Event ViewCellFormatting As EventHandler(Of CellFormattingEventArgs)

        Public Sub New()
            DoubleBuffered = True
            ResizeRedraw = True
        End Sub

        Private ReadOnly Property RowHeight As Integer
            Get
                Return Font.Height + 10
            End Get
        End Property

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            clickTargets.Clear()
            DrawTable(e.Graphics, MasterTemplate, LayOutRows(MasterTemplate.Rows), TableElement, ClientRectangle)
        End Sub

        ''' <summary>Raises CreateRow for each row that passes its template's filter and keeps those left visible.</summary>
        Private Function LayOutRows(rows As List(Of GridViewRowInfo)) As List(Of GridViewRowInfo)
            Dim shown As New List(Of GridViewRowInfo)
            For Each row In rows.Where(Function(r) r.Parent.PassesFilter(r))
                GridViewElement.OnCreateRow(New GridViewCreateRowEventArgs(row))
                If row.IsVisible Then shown.Add(row)
            Next
            Return shown
        End Function

        ''' <summary>Draws the header, the filter row and the rows of a template from the top of the area; returns the bottom.</summary>
        Private Function DrawTable(g As Graphics, template As GridViewTemplate, rows As List(Of GridViewRowInfo), table As GridTableElement, area As Rectangle) As Integer
            Dim expander = If(template.Templates.Count > 0, ExpanderWidth, 0)
            Dim scale = 1.0
            If template.AutoSizeColumnsMode = GridViewAutoSizeColumnsMode.Fill Then scale = (area.Width - expander) / template.Columns.Sum(Function(c) c.Width)
            Dim lefts As New List(Of Integer) From {area.Left + expander}
            For Each column In template.Columns
                lefts.Add(lefts.Last() + CInt(column.Width * scale))
            Next
            Dim cellBounds = Function(i As Integer, top As Integer, height As Integer) New Rectangle(lefts(i), top, lefts(i + 1) - lefts(i), height)

            Dim y = area.Top
            For i = 0 To template.Columns.Count - 1
                DrawCell(g, template.Columns(i).HeaderText, cellBounds(i, y, table.TableHeaderHeight), SystemColors.Control)
            Next
            y += table.TableHeaderHeight
            If template.EnableFiltering Then
                For i = 0 To template.Columns.Count - 1
                    Dim column = template.Columns(i)
                    Dim bounds = cellBounds(i, y, RowHeight)
                    ' Filter cells always show and apply the Contains operator, while Telerik lets
                    ' the user choose the filter operator of each column.
                    DrawCell(g, If(template.ShowFilterCellOperatorText, "Contains: ", "") & column.FilterText, bounds, Color.WhiteSmoke)
                    clickTargets.Add(Tuple.Create(bounds, New Action(Sub() EditFilter(column, bounds))))
                Next
                y += RowHeight
            End If

            For Each row In rows
                If expander > 0 Then
                    Dim bounds As New Rectangle(area.Left, y, expander, RowHeight)
                    DrawCell(g, If(row.IsExpanded, "-", "+"), bounds, Color.White)
                    clickTargets.Add(Tuple.Create(bounds, New Action(Sub()
                                                                         row.IsExpanded = Not row.IsExpanded
                                                                         Invalidate()
                                                                     End Sub)))
                End If
                For i = 0 To template.Columns.Count - 1
                    ' Each data cell gets a new cell element that is never read again, so
                    ' formatting that handlers set on data cells does not change how they are
                    ' drawn, unlike in Telerik.
                    RaiseEvent ViewCellFormatting(Me, New CellFormattingEventArgs(New GridCellElement))
                    DrawCell(g, Convert.ToString(row.GetValue(template.Columns(i).FieldName)), cellBounds(i, y, RowHeight), Color.White)
                Next
                y += RowHeight
                If row.IsExpanded AndAlso row.Relation IsNot Nothing Then y = DrawDetail(g, row, New Rectangle(area.Left, y, area.Width, 0))
            Next
            Return y
        End Function

        ''' <summary>Draws the detail cell under an expanded row, as the ViewCellFormatting handlers left it; returns its bottom.</summary>
        Private Function DrawDetail(g As Graphics, row As GridViewRowInfo, area As Rectangle) As Integer
            Dim cell As New GridDetailViewCellElement
            RaiseEvent ViewCellFormatting(Me, New CellFormattingEventArgs(cell))
            Dim child = row.Relation.ChildTemplate
            Dim childRows = LayOutRows(row.ChildRows)
            area.Height = cell.Padding.Vertical + cell.ChildTableElement.TableHeaderHeight + (If(child.EnableFiltering, 1, 0) + childRows.Count) * RowHeight
            Using brush As New SolidBrush(cell.BackColor)
                g.FillRectangle(brush, area)
            End Using
            If cell.BorderWidth > 0 Then
                Using pen As New Pen(SystemColors.ControlDarkDark, cell.BorderWidth)
                    g.DrawRectangle(pen, area)
                End Using
            End If
            Dim inner = New Rectangle(area.Left + cell.Padding.Left, area.Top + cell.Padding.Top, area.Width - cell.Padding.Horizontal, area.Height - cell.Padding.Vertical)
            DrawTable(g, child, childRows, cell.ChildTableElement, inner)
            Return area.Bottom
        End Function

        Private Sub DrawCell(g As Graphics, text As String, bounds As Rectangle, back As Color)
            Using brush As New SolidBrush(back)
                g.FillRectangle(brush, bounds)
            End Using
            g.DrawRectangle(SystemPens.ControlLight, bounds)
            TextRenderer.DrawText(g, text, Font, bounds, ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
        End Sub

        ''' <summary>Puts a text box on the filter cell; what is typed there filters the column's rows.</summary>
        Private Sub EditFilter(column As GridViewDataColumn, bounds As Rectangle)
            Dim editor As New TextBox With {.Bounds = bounds, .Text = column.FilterText}
            AddHandler editor.TextChanged, Sub()
                                               column.FilterText = editor.Text
                                               Invalidate()
                                           End Sub
            filterEditor = editor
            Controls.Add(editor)
            editor.Focus()
        End Sub

        Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            filterEditor?.Dispose()
            clickTargets.FirstOrDefault(Function(target) target.Item1.Contains(e.Location))?.Item2.Invoke()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

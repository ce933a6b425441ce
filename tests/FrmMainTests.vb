''' <summary>The main window's jobs, run through FrmMain as the program starts it.</summary>
Public Class FrmMainTests

    ''' <summary>Shows a new main window and hands its records grid to the test.</summary>
    Private Shared Sub WithGrid(test As Action(Of RadGridView))
        Using form As New FrmMain
            form.Show()
            test(form.Controls.OfType(Of RadGridView)().Single())
        End Using
    End Sub

    Private Shared Function ParentTable(grid As RadGridView) As DataTable
        ' Assumes the master template is bound through a BindingSource whose DataSource is the
        ' parent DataTable; the cast throws for any other binding.
        Return CType(grid.MasterTemplate.DataSource, BindingSource).DataSource
    End Function

    <Fact>
    Public Sub LoadShowsTheThreeParentRecordsInOrder()
        WithGrid(Sub(grid)
                     Dim parents = ParentTable(grid).Rows.Cast(Of DataRow)()
                     Assert.Equal(3, parents.Count())
                     ' The master template's rows wrap DataRowView items, so comparing each Row
                     ' with the table's rows checks both the count and the order.
                     Assert.Equal(parents, grid.MasterTemplate.Rows.Select(Function(row) CType(row.DataBoundItem, DataRowView).Row))
                     ' 21 is the header height the form is expected to set in place of the stub's
                     ' default of 30.
                     Assert.Equal(21, grid.TableElement.TableHeaderHeight)
                 End Sub)
    End Sub

    <Fact>
    Public Sub EachParentRowHasTheTwoChildRecordsOfItsKey()
        WithGrid(Sub(grid)
                     For Each row In grid.MasterTemplate.Rows
                         ' DataBoundItem is typed Object, so this indexer is late-bound to the
                         ' DataRowView's column lookup.
                         Dim key = row.DataBoundItem("ParentColumn1")
                         Assert.Equal({key, key}, row.ChildRows.Select(Function(child) child.DataBoundItem("ChildColumn1")))
                     Next
                 End Sub)
    End Sub

    <Fact>
    Public Sub ParentWithoutChildRecordIsHiddenOnceLaidOut()
        WithGrid(Sub(grid)
                     ' Adding to the table raises ListChanged through the BindingSource, so the
                     ' master template reads its rows again and the new record becomes the fourth
                     ' row.
                     ParentTable(grid).Rows.Add("Record4", "No child", "No child")
                     ' Refresh paints at once, and painting lays out the rows and raises
                     ' CreateRow, where the form is expected to hide a parent that has no
                     ' children.
                     grid.Refresh()
                     Assert.Equal({True, True, True, False}, grid.MasterTemplate.Rows.Select(Function(row) row.IsVisible))
                 End Sub)
    End Sub

    <Fact>
    Public Sub DetailCellOfExpandedRowIsFormatted()
        WithGrid(Sub(grid)
                     Dim detail As GridDetailViewCellElement = Nothing
                     ' Keeps the last detail cell seen, because TryCast gives Nothing for data
                     ' cells and leaves the variable unchanged.
                     AddHandler grid.ViewCellFormatting, Sub(sender, e) detail = If(TryCast(e.CellElement, GridDetailViewCellElement), detail)
                     ' Expanding the second parent makes the next paint draw its detail cell and
                     ' raise ViewCellFormatting for it.
                     grid.MasterTemplate.Rows(1).IsExpanded = True
                     grid.Refresh()
                     Assert.Equal(22, detail.Padding.Left)
                     Assert.Equal(Color.White, detail.BackColor)
                     Assert.Equal(21, detail.ChildTableElement.TableHeaderHeight)
                 End Sub)
    End Sub

End Class

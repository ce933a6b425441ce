' Builds a master/detail grid on this form from two in-memory tables of sample strings. On load,
' InitData fills the tables and wraps each in a BindingSource, then FormatGrid binds them to the
' master and child templates and links them through a relation. The CreateRow and
' ViewCellFormatting handlers then adjust rows and cells as the grid draws them. InitData must run
' before FormatGrid, because FormatGrid reads the BindingSource fields that InitData creates.
Imports System.Data
Imports System.Windows.Forms
Imports Telerik.WinControls.UI
Imports Telerik.WinControls

Public Class FrmMain

    ''' <summary>
    ''' The two BindingSources stay Nothing until InitData runs, and FormatGrid hands them straight
    ''' to the grid templates.
    ''' </summary>
    Private bsParent As BindingSource
    Private bsChild As BindingSource
    Private dtParent As DataTable
    Private dtChild As DataTable

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Every column is typed as String, so the relation can compare ParentColumn1 with ChildColumn1
    ''' as values of the same type.
    ''' </summary>
    Private Sub InitData()
        Try
            bsParent = New BindingSource
            bsChild = New BindingSource

            dtParent = New DataTable
            dtChild = New DataTable

            dtParent.Columns.Add("ParentColumn1", System.Type.GetType("System.String"))
            dtParent.Columns.Add("ParentColumn2", System.Type.GetType("System.String"))
            dtParent.Columns.Add("ParentColumn3", System.Type.GetType("System.String"))

            ' Initialize
            dtChild.Columns.Add("ChildColumn1", System.Type.GetType("System.String"))
            dtChild.Columns.Add("ChildColumn2", System.Type.GetType("System.String"))
            dtChild.Columns.Add("ChildColumn3", System.Type.GetType("System.String"))

            dtParent.Rows.Add("Record1", "This is the parent record 1", "This is another test record for parent 1")
            dtParent.Rows.Add("Record2", "This is the parent record 2", "This is another test record for parent 2")
            dtParent.Rows.Add("Record3", "This is the parent record 3", "This is another test record for parent 3")

            ' Two child rows share each parent key, so Record1 in the parent table matches the
            ' first two rows here.
            dtChild.Rows.Add("Record1", "This is the child record 1", "This is another test record for child 1123123")
            dtChild.Rows.Add("Record1", "This is another child record 1", "This is another test record for another child 1111")
            dtChild.Rows.Add("Record2", "This is the child record 2", "This is another test record for child 2258")
            dtChild.Rows.Add("Record2", "This is another child record 2", "This is another test record for another child 2222")
            dtChild.Rows.Add("Record3", "This is the child record 3", "This is another test record for child 3456")
            dtChild.Rows.Add("Record3", "This is another child record 3", "This is another test record for another child 3333")

            ' The grid binds to these BindingSources, not to the tables directly.
            bsParent.DataSource = dtParent
            bsChild.DataSource = dtChild

        Catch ex As Exception
            ' The bare Throw passes the exception on with its stack intact, so FrmMain_Load's
            ' handler reports it.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' The master template shows bsParent and GridViewTemplate1 shows bsChild. The relation then
    ''' limits each expanded parent to the child rows whose ChildColumn1 equals its ParentColumn1.
    ''' </summary>
    Private Sub FormatGrid()
        Try
            Dim grdRelation As GridViewRelation

            ' Clear any relations previously set
            RadGridViewRecords.Relations.Clear()

            ' Set DataSource for master template
            RadGridViewRecords.MasterTemplate.DataSource = bsParent

            ' Set DataSource for childgrid template
            Me.GridViewTemplate1.DataSource = bsChild

            ' Create grid relations
            grdRelation = New GridViewRelation(RadGridViewRecords.MasterTemplate)
            ' With this relation, expanding parent Record2 shows only the two child rows keyed
            ' Record2.
            With grdRelation
                .RelationName = "Records_Relation"
                .ParentColumnNames.Add("ParentColumn1")
                .ChildColumnNames.Add("ChildColumn1")
                .ChildTemplate = GridViewTemplate1
            End With
            ' Relations.Clear runs earlier in this method, so calling it again replaces this
            ' relation instead of adding a second copy.
            RadGridViewRecords.Relations.Add(grdRelation)

            ' Set header height
            Me.RadGridViewRecords.TableElement.TableHeaderHeight = 21
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Sub FrmMain_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            InitData()
            FormatGrid()

            ' The handler is attached only after binding succeeds. If InitData or FormatGrid
            ' throws, the catch below shows the message and this line is skipped.
            AddHandler RadGridViewRecords.GridViewElement.CreateRow, AddressOf GridViewElement_CreateRow
        Catch ex As Exception
            RadMessageBox.Show(Me.Text, "Error!", MessageBoxButtons.OK, RadMessageIcon.Error, ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The grid raises this handler as it creates row elements, so it can act on each row before
    ''' that row is shown.
    ''' </summary>
    Private Sub GridViewElement_CreateRow(sender As Object, e As GridViewCreateRowEventArgs)
        Try
            ' Check if row is hierarchy row
            If TypeOf e.RowInfo Is GridViewHierarchyRowInfo Then
                Dim curRowInfo As GridViewRowInfo = e.RowInfo
                ' The check hides a hierarchy row only when it has no child rows and belongs
                ' directly to the master template.
                If curRowInfo.ChildRows.Count = 0 AndAlso TypeOf curRowInfo.Parent Is MasterGridViewTemplate Then
                    ' Set visiblity to false to remove the hierarchy toggle row.
                    curRowInfo.IsVisible = False
                End If
            End If
        Catch ex As Exception
            RadMessageBox.Show(Me.Text, "Error!", MessageBoxButtons.OK, RadMessageIcon.Error, ex.Message)
        End Try
    End Sub

    Private Sub ViewCellFormatting(sender As Object, e As CellFormattingEventArgs) Handles RadGridViewRecords.ViewCellFormatting
        Try
            Dim cell As GridDetailViewCellElement = TryCast(e.CellElement, GridDetailViewCellElement)
            ' Detail cells, which host the child table, get a plain white look and a 22-pixel left
            ' indent. Any other cell has those local values cleared, so styling meant for detail
            ' cells does not stay on other cells.
            If cell IsNot Nothing Then
                ' Set header height
                cell.ChildTableElement.TableHeaderHeight = 21

                cell.BorderBoxStyle = BorderBoxStyle.SingleBorder
                cell.BorderWidth = 0
                cell.Padding = New System.Windows.Forms.Padding(22, 0, 0, 0)
                cell.BackColor = Color.White
                cell.BackColor2 = Color.White
                cell.BackColor3 = Color.White
                cell.BackColor4 = Color.White

            Else

                'regular cell formatting
                e.CellElement.ResetValue(LightVisualElement.BorderBoxStyleProperty, ValueResetFlags.Local)
                e.CellElement.ResetValue(LightVisualElement.BorderWidthProperty, ValueResetFlags.Local)
                e.CellElement.ResetValue(RadElement.PaddingProperty, ValueResetFlags.Local)

            End If
        Catch ex As Exception
            ' Errors are shown here rather than rethrown, because this handler runs during
            ' painting with no caller to catch them.
            RadMessageBox.Show(Me.Text, "Error!", MessageBoxButtons.OK, RadMessageIcon.Error, ex.Message)
        End Try
    End Sub
End Class

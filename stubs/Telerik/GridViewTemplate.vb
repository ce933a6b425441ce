' Stand-in for the templates, columns, rows and relations of the grid in Telerik UI for WinForms,
' which no package registry serves: only the members that FrmMain calls, written from those calls.
Namespace Telerik.WinControls.UI

    Public Enum GridViewAutoSizeColumnsMode
        None
        Fill
    End Enum

    Public Class TableViewDefinition
    End Class

    Public Class GridViewDataColumn
        Public Property Name As String
        Public Property FieldName As String
        Public Property HeaderText As String
        Public Property Width As Integer = 100
        Public Property [ReadOnly] As Boolean
        Public Property EnableExpressionEditor As Boolean = True
        ''' <summary>The text typed into the column's filter cell.</summary>
        Friend FilterText As String = ""
    End Class

    Public Class GridViewTextBoxColumn
        Inherits GridViewDataColumn
    End Class

    ''' <summary>The columns and rows of one level of the grid; its rows come from DataSource.</summary>
    Public Class GridViewTemplate
        Implements ISupportInitialize

        Private source As Object
        ''' <summary>The grid whose relations start at this template.</summary>
        Friend Owner As RadGridView

        Public ReadOnly Property Columns As New List(Of GridViewDataColumn)
        Public ReadOnly Property Templates As New List(Of GridViewTemplate)
        Public ReadOnly Property Rows As New List(Of GridViewRowInfo)
        Public Property AutoSizeColumnsMode As GridViewAutoSizeColumnsMode
        Public Property AllowAddNewRow As Boolean = True
        Public Property AllowColumnReorder As Boolean = True
        Public Property EnableFiltering As Boolean
        Public Property ShowFilterCellOperatorText As Boolean = True
        Public Property ViewDefinition As TableViewDefinition

        Public Property DataSource As Object
            Get
                Return source
            End Get
            Set(value As Object)
                Dim list = TryCast(source, IBindingList)
                If list IsNot Nothing Then RemoveHandler list.ListChanged, AddressOf ReadRows
                source = value
                list = TryCast(value, IBindingList)
                If list IsNot Nothing Then AddHandler list.ListChanged, AddressOf ReadRows
                ReadRows(Me, Nothing)
            End Set
        End Property

        ''' <summary>Reads the rows afresh from the data source's list.</summary>
        Private Sub ReadRows(sender As Object, e As ListChangedEventArgs)
            Rows.Clear()
            For Each item In If(TryCast(ListBindingHelper.GetList(source), IEnumerable), New Object() {})
                Dim row = If(Templates.Count > 0, New GridViewHierarchyRowInfo, New GridViewRowInfo)
                row.Parent = Me
                row.DataBoundItem = item
                Rows.Add(row)
            Next
        End Sub

        ''' <summary>Whether the row's cell in each column contains that column's filter text, ignoring case.</summary>
        Friend Function PassesFilter(row As GridViewRowInfo) As Boolean
            Return Not EnableFiltering OrElse Columns.All(Function(column) Convert.ToString(row.GetValue(column.FieldName)).IndexOf(column.FilterText, StringComparison.OrdinalIgnoreCase) >= 0)
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class MasterGridViewTemplate
        Inherits GridViewTemplate
    End Class

    Public Class GridViewRowInfo
        Public Property Parent As GridViewTemplate
        Public Property DataBoundItem As Object
        Public Property IsVisible As Boolean = True
        Public Property IsExpanded As Boolean

        ''' <summary>The first of the grid's relations that starts at this row's template.</summary>
        Friend ReadOnly Property Relation As GridViewRelation
            Get
                Return Parent.Owner?.Relations.FirstOrDefault(Function(r) r.ParentTemplate Is Parent)
            End Get
        End Property

        Public ReadOnly Property ChildRows As List(Of GridViewRowInfo)
            Get
                Return If(Relation?.ChildRowsOf(Me), New List(Of GridViewRowInfo))
            End Get
        End Property

        Friend Function GetValue(fieldName As String) As Object
            Return TypeDescriptor.GetProperties(DataBoundItem).Find(fieldName, True)?.GetValue(DataBoundItem)
        End Function
    End Class

    ''' <summary>A row of a template that has child templates, so it can expand.</summary>
    Public Class GridViewHierarchyRowInfo
        Inherits GridViewRowInfo
    End Class

    Public Class GridViewRelation
        Public ReadOnly Property ParentTemplate As GridViewTemplate
        Public Property ChildTemplate As GridViewTemplate
        Public Property RelationName As String
        Public ReadOnly Property ParentColumnNames As New List(Of String)
        Public ReadOnly Property ChildColumnNames As New List(Of String)

        Public Sub New(parentTemplate As GridViewTemplate)
            Me.ParentTemplate = parentTemplate
        End Sub

        ''' <summary>The child template's rows whose child column values equal the row's parent column values.</summary>
        Friend Function ChildRowsOf(row As GridViewRowInfo) As List(Of GridViewRowInfo)
            Return ChildTemplate.Rows.Where(Function(child) ParentColumnNames.Select(Function(name, i) Object.Equals(row.GetValue(name), child.GetValue(ChildColumnNames(i)))).All(Function(same) same)).ToList()
        End Function
    End Class

End Namespace

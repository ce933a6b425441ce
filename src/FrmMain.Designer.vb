<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim GridViewTextBoxColumn1 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn2 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn3 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim TableViewDefinition1 As Telerik.WinControls.UI.TableViewDefinition = New Telerik.WinControls.UI.TableViewDefinition()
        Dim GridViewTextBoxColumn4 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn5 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn6 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim TableViewDefinition2 As Telerik.WinControls.UI.TableViewDefinition = New Telerik.WinControls.UI.TableViewDefinition()
        Me.RadGridViewRecords = New Telerik.WinControls.UI.RadGridView()
        Me.GridViewTemplate1 = New Telerik.WinControls.UI.GridViewTemplate()
        CType(Me.RadGridViewRecords, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadGridViewRecords.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewTemplate1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RadGridViewRecords
        '
        Me.RadGridViewRecords.BackColor = System.Drawing.SystemColors.Control
        Me.RadGridViewRecords.Cursor = System.Windows.Forms.Cursors.Default
        Me.RadGridViewRecords.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadGridViewRecords.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.RadGridViewRecords.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RadGridViewRecords.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RadGridViewRecords.Location = New System.Drawing.Point(0, 0)
        '
        '
        '
        Me.RadGridViewRecords.MasterTemplate.AllowAddNewRow = False
        Me.RadGridViewRecords.MasterTemplate.AllowColumnReorder = False
        Me.RadGridViewRecords.MasterTemplate.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
        GridViewTextBoxColumn1.EnableExpressionEditor = False
        GridViewTextBoxColumn1.FieldName = "ParentColumn1"
        GridViewTextBoxColumn1.HeaderText = "Parent Column 1"
        GridViewTextBoxColumn1.Name = "ParentColumn1"
        GridViewTextBoxColumn1.ReadOnly = True
        GridViewTextBoxColumn1.Width = 298
        GridViewTextBoxColumn2.EnableExpressionEditor = False
        GridViewTextBoxColumn2.FieldName = "ParentColumn2"
        GridViewTextBoxColumn2.HeaderText = "Parent Column 2"
        GridViewTextBoxColumn2.Name = "ParentColumn2"
        GridViewTextBoxColumn2.ReadOnly = True
        GridViewTextBoxColumn2.Width = 298
        GridViewTextBoxColumn3.EnableExpressionEditor = False
        GridViewTextBoxColumn3.FieldName = "ParentColumn3"
        GridViewTextBoxColumn3.HeaderText = "Parent Column 3"
        GridViewTextBoxColumn3.Name = "ParentColumn3"
        GridViewTextBoxColumn3.Width = 297
        Me.RadGridViewRecords.MasterTemplate.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewTextBoxColumn1, GridViewTextBoxColumn2, GridViewTextBoxColumn3})
        Me.RadGridViewRecords.MasterTemplate.Templates.AddRange(New Telerik.WinControls.UI.GridViewTemplate() {Me.GridViewTemplate1})
        Me.RadGridViewRecords.MasterTemplate.ViewDefinition = TableViewDefinition1
        Me.RadGridViewRecords.Name = "RadGridViewRecords"
        Me.RadGridViewRecords.ReadOnly = True
        Me.RadGridViewRecords.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RadGridViewRecords.Size = New System.Drawing.Size(933, 519)
        Me.RadGridViewRecords.TabIndex = 0
        '
        'GridViewTemplate1
        '
        Me.GridViewTemplate1.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
        GridViewTextBoxColumn4.EnableExpressionEditor = False
        GridViewTextBoxColumn4.FieldName = "ChildColumn1"
        GridViewTextBoxColumn4.HeaderText = "Child Column 1"
        GridViewTextBoxColumn4.Name = "ChildColumn1"
        GridViewTextBoxColumn4.ReadOnly = True
        GridViewTextBoxColumn4.Width = 181
        GridViewTextBoxColumn5.EnableExpressionEditor = False
        GridViewTextBoxColumn5.FieldName = "ChildColumn2"
        GridViewTextBoxColumn5.HeaderText = "Child Column 2"
        GridViewTextBoxColumn5.Name = "ChildColumn2"
        GridViewTextBoxColumn5.ReadOnly = True
        GridViewTextBoxColumn5.Width = 181
        GridViewTextBoxColumn6.EnableExpressionEditor = False
        GridViewTextBoxColumn6.FieldName = "ChildColumn3"
        GridViewTextBoxColumn6.HeaderText = "Child Column 3"
        GridViewTextBoxColumn6.Name = "ChildColumn3"
        GridViewTextBoxColumn6.Width = 181
        Me.GridViewTemplate1.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewTextBoxColumn4, GridViewTextBoxColumn5, GridViewTextBoxColumn6})
        Me.GridViewTemplate1.EnableFiltering = True
        Me.GridViewTemplate1.ShowFilterCellOperatorText = False
        Me.GridViewTemplate1.ViewDefinition = TableViewDefinition2
        '
        'FrmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(933, 519)
        Me.Controls.Add(Me.RadGridViewRecords)
        Me.MaximumSize = New System.Drawing.Size(949, 558)
        Me.MinimumSize = New System.Drawing.Size(949, 558)
        Me.Name = "FrmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form1"
        CType(Me.RadGridViewRecords.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadGridViewRecords, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewTemplate1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents RadGridViewRecords As Telerik.WinControls.UI.RadGridView
    Friend WithEvents GridViewTemplate1 As Telerik.WinControls.UI.GridViewTemplate

End Class

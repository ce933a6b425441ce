' Stand-in for the visual elements, events and message box of Telerik UI for WinForms, which no
' package registry serves: only the members that FrmMain calls, written from those calls.
Namespace Telerik.WinControls

    Public Enum ValueResetFlags
        Local
    End Enum

    Public Enum BorderBoxStyle
        SingleBorder
    End Enum

    Public Enum RadMessageIcon
        [Error] = MessageBoxIcon.Error
    End Enum

    ''' <summary>A property whose value an element may hold locally; without one it has the default.</summary>
    Public Class RadProperty
        Friend ReadOnly DefaultValue As Object

        Friend Sub New(defaultValue As Object)
            Me.DefaultValue = defaultValue
        End Sub
    End Class

    Public Class RadElement
        Public Shared ReadOnly PaddingProperty As New RadProperty(New Padding())

        Private ReadOnly localValues As New Dictionary(Of RadProperty, Object)

        Friend Function GetValue(prop As RadProperty) As Object
            Dim value As Object = Nothing
            Return If(localValues.TryGetValue(prop, value), value, prop.DefaultValue)
        End Function

        Friend Sub SetValue(prop As RadProperty, value As Object)
            localValues(prop) = value
        End Sub

        ''' <summary>Drops the local value, so the property has its default again.</summary>
        Public Sub ResetValue(prop As RadProperty, flags As ValueResetFlags)
            ' The flags argument is ignored and the local value is always dropped, while in
            ' Telerik the flags choose which value sources are reset.
            localValues.Remove(prop)
        End Sub

        Public Property Padding As Padding
            Get
                Return GetValue(PaddingProperty)
            End Get
            Set(value As Padding)
                SetValue(PaddingProperty, value)
            End Set
        End Property
    End Class

End Namespace

Namespace Telerik.WinControls.UI

    Public Class LightVisualElement
        Inherits RadElement

        Public Shared ReadOnly BorderBoxStyleProperty As New RadProperty(Telerik.WinControls.BorderBoxStyle.SingleBorder)
        Public Shared ReadOnly BorderWidthProperty As New RadProperty(1.0F)

        Public Property BackColor As Color = SystemColors.ControlDark
        Public Property BackColor2 As Color
        Public Property BackColor3 As Color
        Public Property BackColor4 As Color

        Public Property BorderBoxStyle As BorderBoxStyle
            Get
                Return GetValue(BorderBoxStyleProperty)
            End Get
            Set(value As BorderBoxStyle)
                SetValue(BorderBoxStyleProperty, value)
            End Set
        End Property

        Public Property BorderWidth As Single
            Get
                Return GetValue(BorderWidthProperty)
            End Get
            Set(value As Single)
                SetValue(BorderWidthProperty, value)
            End Set
        End Property
    End Class

    ''' <summary>A drawn cell of a row.</summary>
    Public Class GridCellElement
        Inherits LightVisualElement
    End Class

    ''' <summary>The area under an expanded row that holds the child table.</summary>
    Public Class GridDetailViewCellElement
        Inherits GridCellElement

        Public ReadOnly Property ChildTableElement As New GridTableElement
    End Class

    Public Class GridTableElement
        Public Property TableHeaderHeight As Integer = 30
    End Class

    Public Class RadGridViewElement
        Public Event CreateRow As EventHandler(Of GridViewCreateRowEventArgs)

        Friend Sub OnCreateRow(e As GridViewCreateRowEventArgs)
            RaiseEvent CreateRow(Me, e)
        End Sub
    End Class

    Public Class GridViewCreateRowEventArgs
        Inherits EventArgs

        Public ReadOnly Property RowInfo As GridViewRowInfo

        Friend Sub New(rowInfo As GridViewRowInfo)
            Me.RowInfo = rowInfo
        End Sub
    End Class

    Public Class CellFormattingEventArgs
        Inherits EventArgs

        Public ReadOnly Property CellElement As GridCellElement

        Friend Sub New(cellElement As GridCellElement)
            Me.CellElement = cellElement
        End Sub
    End Class

    Public Class RadMessageBox
        ''' <summary>Shows the text with the details under it.</summary>
        Public Shared Function Show(text As String, caption As String, buttons As MessageBoxButtons, icon As RadMessageIcon, detailsText As String) As DialogResult
            ' The details are appended under the text of a standard WinForms message box, while
            ' Telerik's RadMessageBox shows them in a separate details section the user can
            ' expand.
            Return MessageBox.Show(text & Environment.NewLine & Environment.NewLine & detailsText, caption, buttons, CType(icon, MessageBoxIcon))
        End Function
    End Class

End Namespace

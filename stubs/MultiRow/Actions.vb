' Stand-in for GrapeCity MultiRow (not to be had here): cell positions, event arguments and the
' actions bound to keys (IAction, EditingActions.CancelEdit) that 003_Aldevo uses.

Public Structure CellPosition
    Public ReadOnly Property RowIndex As Integer
    Public ReadOnly Property CellIndex As Integer

    Public Sub New(rowIndex As Integer, cellIndex As Integer)
        Me.RowIndex = rowIndex
        Me.CellIndex = cellIndex
    End Sub
End Structure

''' <summary>What a key bound in GcMultiRow.ShortcutKeyManager does.</summary>
Public Interface IAction
    ReadOnly Property DisplayName As String
    Function CanExecute(target As GcMultiRow) As Boolean
    Sub Execute(target As GcMultiRow)
End Interface

Public NotInheritable Class EditingActions
    Private Sub New()
    End Sub

    ''' <summary>Leaves edit mode and throws the typed text away.</summary>
    Public Shared ReadOnly Property CancelEdit As IAction = New CancelEditAction()

    Private Class CancelEditAction
        Implements IAction

        Public ReadOnly Property DisplayName As String Implements IAction.DisplayName
            Get
                Return "CancelEdit"
            End Get
        End Property

        Public Function CanExecute(target As GcMultiRow) As Boolean Implements IAction.CanExecute
            Return target.IsCurrentCellInEditMode
        End Function

        Public Sub Execute(target As GcMultiRow) Implements IAction.Execute
            target.CancelEditCore()
        End Sub
    End Class
End Class

Public Class CellEventArgs
    Inherits EventArgs

    Public ReadOnly Property RowIndex As Integer
    Public ReadOnly Property CellName As String

    Public Sub New(rowIndex As Integer, cellName As String)
        Me.RowIndex = rowIndex
        Me.CellName = cellName
    End Sub
End Class

''' <summary>Raised before an edited value is committed; Cancel keeps the editor open.</summary>
Public Class CellValidatingEventArgs
    Inherits CancelEventArgs
End Class

''' <summary>Raised for each cell painted; a handler may change Value before it is formatted.</summary>
Public Class CellFormattingEventArgs
    Inherits CellEventArgs

    Public Property Value As Object

    Public Sub New(rowIndex As Integer, cellName As String, value As Object)
        MyBase.New(rowIndex, cellName)
        Me.Value = value
    End Sub
End Class

Public Class RowEventArgs
    Inherits EventArgs

    Public ReadOnly Property Row As Row

    Public Sub New(row As Row)
        Me.Row = row
    End Sub
End Class

''' <summary>Raised before the user's delete removes a record; Cancel keeps it.</summary>
Public Class RowCancelEventArgs
    Inherits CancelEventArgs
End Class

''' <summary>A typed value the bound column could not take.</summary>
Public Class DataErrorEventArgs
    Inherits EventArgs

    Public ReadOnly Property Exception As Exception

    Public Sub New(exception As Exception)
        Me.Exception = exception
    End Sub
End Class

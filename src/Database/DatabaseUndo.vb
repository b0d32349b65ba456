Namespace Database
    ''' <summary>The database as it was before each saved change of the user, newest last.</summary>
    Public Module DatabaseUndo
        Private ReadOnly UndoDatabasePoints As New List(Of Node)
        Private RestoreIsPending As Boolean

        Public Sub CreateUndoDatabasePoint(Database As Node)
            ' The save of a restored point is no change to undo.
            If RestoreIsPending Then
                RestoreIsPending = False
            ElseIf Database IsNot Nothing Then
                UndoDatabasePoints.Add(Database)
            End If
        End Sub
        Public Sub ClearUndo()
            UndoDatabasePoints.Clear()
            RestoreIsPending = False
        End Sub
        ''' <summary>Hands the newest point to the sync thread as the new database and drops it; with none left, nothing happens.</summary>
        Public Function RestoreUndoDatabasePoint() As Boolean
            If UndoDatabasePoints.Count = 0 Then Return False
            RestoreIsPending = True
            DatabaseSourceSync.CreateOrReplaceDatabase(UndoDatabasePoints.Last)
            UndoDatabasePoints.RemoveAt(UndoDatabasePoints.Count - 1)
            Return True
        End Function
    End Module
End Namespace

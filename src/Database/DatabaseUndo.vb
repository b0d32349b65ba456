Namespace Database
    ''' <summary>The database as it was before each saved change of the user, newest last.</summary>
    Public Module DatabaseUndo
        Private ReadOnly UndoDatabasePoints As New List(Of Node)
        ''' <summary>The next point is no change of the user: the save of a restored point, or the database left behind by choosing another.</summary>
        Private SkipNextUndoDatabasePoint As Boolean

        Public Sub CreateUndoDatabasePoint(Database As Node)
            If SkipNextUndoDatabasePoint Then
                SkipNextUndoDatabasePoint = False
            ElseIf Database IsNot Nothing Then
                UndoDatabasePoints.Add(Database)
            End If
        End Sub
        Public Sub ClearUndo(Optional SkipNextPoint As Boolean = False)
            UndoDatabasePoints.Clear()
            SkipNextUndoDatabasePoint = SkipNextPoint
        End Sub
        ''' <summary>Hands the newest point to the sync thread as the new database and drops it; with none left, nothing happens.</summary>
        Public Function RestoreUndoDatabasePoint() As Boolean
            If UndoDatabasePoints.Count = 0 Then Return False
            SkipNextUndoDatabasePoint = True
            DatabaseSourceSync.CreateOrReplaceDatabase(UndoDatabasePoints.Last)
            UndoDatabasePoints.RemoveAt(UndoDatabasePoints.Count - 1)
            Return True
        End Function
    End Module
End Namespace

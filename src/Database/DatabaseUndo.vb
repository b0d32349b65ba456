Namespace Database
    ''' <summary>The database as it was before each saved change of the user, newest last.</summary>
    Public Module DatabaseUndo
        Private ReadOnly UndoDatabasePoints As New List(Of Node)
        ''' <summary>The next point is the save of a restored point, no change of the user.</summary>
        Private SkipNextUndoDatabasePoint As Boolean
        ''' <summary>
        ''' The database folder chosen last, until the sync thread has loaded it: points made until then
        ''' are of the database left behind, or its loading, and no changes of the user.
        ''' </summary>
        Private ChosenDatabasePath As String = Nothing

        Public Sub CreateUndoDatabasePoint(Database As Node)
            If SkipNextUndoDatabasePoint Then
                SkipNextUndoDatabasePoint = False
            ElseIf ChosenDatabasePath IsNot Nothing Then
                If DatabaseSourceSync.GetCurrentCloudPath = ChosenDatabasePath Then ChosenDatabasePath = Nothing
            ElseIf Database IsNot Nothing Then
                UndoDatabasePoints.Add(Database)
            End If
        End Sub
        ''' <summary>Forgets every point; given the folder of a database just chosen, also those to come until it is loaded.</summary>
        Public Sub ClearUndo(Optional NewDatabasePath As String = Nothing)
            UndoDatabasePoints.Clear()
            SkipNextUndoDatabasePoint = False
            If NewDatabasePath IsNot Nothing Then
                ChosenDatabasePath = NewDatabasePath
            ElseIf DatabaseSourceSync.GetCurrentCloudPath = ChosenDatabasePath Then
                ChosenDatabasePath = Nothing
            End If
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

Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    Private Sub RefreshViewDelayedForSearchTimerTick(sender As Object, e As EventArgs)
        ' The timer is switched off before the refresh, so RefreshView always runs with its Enabled
        ' already False.
        sender.Enabled = False
        ' The argument is True only when IsSearchingProcessIsActive reports no running search.
        ' While a search is still active, RefreshView receives False.
        RefreshView(Not IsSearchingProcessIsActive())
    End Sub

    ''' <summary>
    ''' This is a Class, so instances are reference types. Assigning or passing one shares the same
    ''' Node and Credits instead of copying them. Node defaults to Nothing and Credits to 0 until
    ''' they are set.
    ''' </summary>
    Public Class SearchResultItem
        Public Property Node As Database.Node
        Public Property Credits As Double
    End Class

End Class

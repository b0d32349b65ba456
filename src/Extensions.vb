Imports System.Runtime.CompilerServices

Public Module Extensions
    ''' <summary>Expands the node and its subnodes down to Depth levels.</summary>
    <Extension>
    Public Sub SubItemsExpand(TreeNode As TreeNode, Depth As Integer)
        ' Depth 1 expands only this node; each level down gets one less, so Depth 2 also expands
        ' the direct children.
        If Depth <= 0 Then Exit Sub
        TreeNode.Expand()
        For Each SubNode As TreeNode In TreeNode.Nodes
            SubNode.SubItemsExpand(Depth - 1)
        Next
    End Sub
    Public Function GetDefaultPrinterName() As String
        Try
            Return New Drawing.Printing.PrinterSettings().PrinterName
        Catch ex As Exception
            ' Any failure reading the printer settings gives an empty name.
            Return ""
        End Try
    End Function
End Module

' Keeps the log list view's column bookkeeping and sorting in step with the user. When a column is
' dragged, two 1-based collections of column names and column indexes are reordered the same way
' so they stay in display order. A header click sets a string sorter that alternates ascending and
' descending. Errors put a message in MessageBoxText and call CommonErrorAbortRoutine.
Option Explicit On
Option Strict On

Imports System.Windows.Forms              '   ermöglicht Verwendung von ColumnReorderedEventArgs

Partial Public Class FormSelF
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Column indexes in current display order, 1-based, kept parallel to CollectionOfColNames by
    ''' the reorder handler.
    ''' </summary>
    Private CollectionOfColIndexes As Collection

    Private Sub ListViewLog_ColumnReordered(sender As Object, e As ColumnReorderedEventArgs) Handles ListViewLog.ColumnReordered
        Try
            Dim OldColIndex As Integer
            Dim OldString As String

            ' Display indexes are 0-based and Collection is 1-based, hence the +1. The entry is
            ' removed, then reinserted before position New+1, or appended when that position lies
            ' past the shortened end. For example, with four columns moved from 0 to 3, item 1 is
            ' removed, 4 > 3, so it is appended.
            OldString = CollectionOfColNames.Item(e.OldDisplayIndex + 1).ToString
            CollectionOfColNames.Remove(e.OldDisplayIndex + 1)
            If e.NewDisplayIndex + 1 > CollectionOfColNames.Count Then
                CollectionOfColNames.Add(OldString)
            Else
                CollectionOfColNames.Add(OldString, , e.NewDisplayIndex + 1)
            End If

            OldColIndex = CType(CollectionOfColIndexes.Item(e.OldDisplayIndex + 1), Integer)
            CollectionOfColIndexes.Remove(e.OldDisplayIndex + 1)
            If e.NewDisplayIndex + 1 > CollectionOfColIndexes.Count Then
                CollectionOfColIndexes.Add(OldColIndex)
            Else
                CollectionOfColIndexes.Add(OldColIndex, , e.NewDisplayIndex + 1)
            End If

        Catch ex As Exception
            Dim ExMessage As String
            ExMessage = ex.Message.ToString
            MessageBoxText = "FormSelF  ..  ListViewLog-Column-Reordered" & vbNewLine & vbNewLine & ExMessage
            CommonErrorAbortRoutine()
        End Try
    End Sub


    '
    ' ##############################################################################################
    '
    Private Sub ListViewLog_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles ListViewLog.ColumnClick
        Try
            ' Called with e Nothing after the list is filled: sort on the first column.
            Dim Col As Integer = 0
            If e IsNot Nothing Then Col = e.Column
            ' Exits before ListViewColToSort changes, so the toggle state is kept.
            If ListViewLog.Items.Count < 2 Then Exit Sub
            ' A second click on the same column sorts descending, a third ascending again.
            Dim NextSort As SortOrder
            If Col = ListViewColToSort Then
                NextSort = SortOrder.Descending
                ListViewColToSort = -1
            Else
                NextSort = SortOrder.Ascending
                ListViewColToSort = Col
            End If
            ListViewLog.ListViewItemSorter = New MyOwnListViewColSort(Col, "string", NextSort)
        Catch ex As Exception
            Dim ExMsg As String = ex.Message.ToString
            MessageBoxText = "FormSelF  ..  ListViewLog-Column-Click" & vbCrLf & vbCrLf & ExMsg
            CommonErrorAbortRoutine()
        End Try
    End Sub
End Class

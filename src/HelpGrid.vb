' A modal list of rows: the pick list of HelpShow, and the item ledger of ADLinkDoc.ShowSource.
Public Class HelpGrid

    ' The column whose value a pick returns; empty where the list is only shown.
    Public ReturnField As String = ""
    ' The picked value, Nothing until a row is picked.
    Public Picked As String = Nothing

    Private Sub PickRow(ByVal rowIndex As Integer)
        If Len(ReturnField) = 0 Or rowIndex < 0 Then Exit Sub
        Picked = DataGridView1.Rows(rowIndex).Cells(ReturnField).Value.ToString
        Me.Close()
    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        If keyData = Keys.Enter And Len(ReturnField) > 0 And DataGridView1.CurrentRow IsNot Nothing Then
            PickRow(DataGridView1.CurrentRow.Index)
            Return True
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        PickRow(e.RowIndex)
    End Sub
End Class

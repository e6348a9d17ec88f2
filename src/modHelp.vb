' The code look-ups of the report forms, and the item ledger opened from a report row.
Module modHelp

    ' Shows the pick list that helpKey names ("itemcode" or "itembrand") and returns the picked
    ' row's returnField, or currentValue when the list is closed without a pick.
    Public Function HelpShow(ByVal helpKey As String, ByVal formName As String, ByVal currentValue As String, ByVal returnField As String, ByVal branCode As String, ByVal filter As String) As String
        Dim oHelp As New HelpGrid
        Dim mQuery As String = ""
        Select Case helpKey
            Case "itemcode"
                oHelp.Text = "Items"
                mQuery = "select itemcode,itemdesc from icitems" & sYearTag & " order by itemcode"
            Case "itembrand"
                oHelp.Text = "Item Brands"
                mQuery = "select brandcode,branddesc from icitembrands order by brandcode"
        End Select
        oHelp.ReturnField = returnField
        oHelp.DataGridView1.DataSource = getdata(dsnCompType, dsnCompStr, mQuery)
        oHelp.ShowDialog()
        oHelp.Dispose()
        Return If(oHelp.Picked, currentValue)
    End Function
End Module

Module ADLinkDoc

    ' Shows the stock transactions of one item in one branch, oldest first.
    Public Sub ShowSource(ByVal title As String, ByVal itemCode As String, ByVal branch As Decimal)
        Dim oLedger As New HelpGrid
        Dim mQuery As String
        mQuery = "select vochdate as VochDate,locacode as LocaCode,qty*drcrsign as Qty,costamnt*drcrsign as Amount "
        mQuery = mQuery + "from ictran" & sYearTag & " where itemcode=@p0 and brancode=@p1 "
        mQuery = mQuery + "and (iscancel is null or iscancel<=0) and stcktran=1 order by vochdate"
        oLedger.Text = title & " : " & itemCode
        oLedger.DataGridView1.DataSource = getdata(dsnCompType, dsnCompStr, mQuery, itemCode, branch)
        oLedger.ShowDialog()
        oLedger.Dispose()
    End Sub
End Module

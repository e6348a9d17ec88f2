' Windows form that lists items whose stock balance at the To date is below zero, filtered by
' branch, location, item code range and brand range. Load fills the branch and location checklists
' and sets the access flags from sAccess. cmdShowReport_Click checks the filters, builds one SQL
' text, runs it through getdataseq, binds the result to the grid and fills the two total boxes.
' Printing and export read from the grid, so a report must be shown first: RefrPrnt shows
' ConvertToHtmlFile's output in a ShowHTMLRpt dialog, and the Excel menu passes the grid to
' ExportToCsv. Double-clicking a row opens the item ledger for that row's item and branch.
Imports VB = Microsoft.VisualBasic
Imports System.Text
Imports System.IO
Imports System.Data
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports System.Reflection
Imports System.Linq
Imports MySql.Data.MySqlClient

Public Class ICNegaStck

    Private ActiInit As Integer = 0

    ''' <summary>
    ''' Error count for the current check pass; it is reset to 0 before the checks, and the report
    ''' run stops when it is above 0.
    ''' </summary>
    Private misErrors As Integer
    ''' <summary>
    ''' SQL text, reused first for the location lookup in Load and then for the report query.
    ''' </summary>
    Private mQuery As String
    Private mErrMessage As String
    ''' <summary>
    ''' Set in Load from characters 1–4, 6 and 7 of sAccess; a flag is True only when its character
    ''' is "1".
    ''' </summary>
    Private AlowAdd As Boolean
    Private AlowEdt As Boolean
    Private AlowDel As Boolean
    Private AlowPrnt As Boolean
    ''' <summary>
    ''' Result of the last report run. It is bound to the grid and used by Compute for the totals.
    ''' </summary>
    Private dtTable As DataTable
    Private sTranList As String
    Private AlowExport As Boolean
    Private AlowEmail As Boolean
    ''' <summary>
    ''' Turns Enter into Tab when focus is in a TextBox, ComboBox or DateTimePicker, so the cursor
    ''' moves to the next control. Returning True stops the form from handling the Enter any
    ''' further. The key is read from msg.WParam rather than keyData, so a modifier held with Enter
    ''' does not stop the match.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        Dim MYKEY As Keys = CType(msg.WParam.ToInt32(), Keys)

        Select Case MYKEY

            Case Keys.Enter
                ' Matches on the exact runtime type name, so a control of a derived type falls
                ' through to normal Enter handling.
                Dim ctlName = ActiveControl.GetType().Name
                Select Case ctlName.ToUpper
                    Case "TextBox".ToUpper
                        System.Windows.Forms.SendKeys.Send("{tab}")
                        Return True
                    Case "ComboBox".ToUpper
                        System.Windows.Forms.SendKeys.Send("{tab}")
                        Return True
                    Case "DateTimePicker".ToUpper
                        System.Windows.Forms.SendKeys.Send("{tab}")
                        Return True
                End Select
        End Select
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function
    ''' <summary>
    ''' Puts the form name, company, user and file version in the title, sets the access flags,
    ''' restores the last-used dates and fills both checklists. Only the branch equal to sBranCode
    ''' starts checked. Locations start unchecked, and an empty location selection later means no
    ''' location filter.
    ''' </summary>
    Private Sub ICNegaStck_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim aVersion = ""
        Dim sCheckFile As String = Me.GetType.Assembly.GetName.Name
        Dim oVersionInfo As FileVersionInfo
        sCheckFile = sCheckFile & ".dll"

        ' The version is read from a file named after this assembly plus ".dll" in sComponentPath.
        ' If that file is absent, the title ends with "Ver. " and nothing after it.
        If System.IO.File.Exists(sComponentPath + "\" + sCheckFile) = True Then
            oVersionInfo = FileVersionInfo.GetVersionInfo(sComponentPath + "\" + sCheckFile)
            aVersion = oVersionInfo.FileVersion.ToString
        End If

        Me.Text = sMenudesc & " @ " & sCompName & " (" & sUserId & ") Ver. " & aVersion
        ' Mid is 1-based and returns "" past the end, so a short sAccess gives False instead of an
        ' error. For example, "1101" gives add, edit and print True, and delete, export and email
        ' False.
        AlowAdd = Mid(sAccess, 1, 1) = "1"
        AlowEdt = Mid(sAccess, 2, 1) = "1"
        AlowDel = Mid(sAccess, 3, 1) = "1"
        AlowPrnt = Mid(sAccess, 4, 1) = "1"
        AlowExport = Mid(sAccess, 6, 1) = "1"
        AlowEmail = Mid(sAccess, 7, 1) = "1"
        cmdPrnt.Visible = AlowPrnt
        ' mdatefm and mdateto hold the dates of the last run, because cmdShowReport_Click writes
        ' them back, so reopening the form keeps the previous period.
        datefm.Value = mdatefm
        dateto.Value = mdateto
        BranchList.Enabled = True
        BranchList.Items.Clear()
        With dtbranches
            ' Items are added in row order, so index i in the list is the row just added, and
            ' SetItemCheckState(i) checks that item.
            For i As Integer = 0 To .Rows.Count - 1
                BranchList.Items.Add(.Rows(i).Item("brancode") & " - " & .Rows(i).Item("brandesc"))
                If .Rows(i).Item("brancode") = sBranCode Then
                    BranchList.SetItemCheckState(i, CheckState.Checked)
                End If
            Next
        End With

        localist.Enabled = True
        localist.Items.Clear()
        Dim dtT As DataTable
        ' Cancelled locations are left out. Each entry reads "code - desc", and
        ' cmdShowReport_Click later takes the part before the first dash as the code.
        mQuery = "select locacode,locadesc from icloca where isnull(iscancel,0)<=0 order by locacode "
        dtT = getdata(dsnCompType, dsnCompStr, mQuery)
        With dtT
            For i As Integer = 0 To .Rows.Count - 1
                localist.Items.Add(.Rows(i).Item("locacode") & " - " & .Rows(i).Item("locadesc"))
            Next
        End With
    End Sub


    ''' <summary>
    ''' The lookup's return value replaces the box text; pressing F2 in the box does the same.
    ''' </summary>
    Private Sub h_itemcdfm_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles h_itemcdfm.Click
        itemcdfm.Text = HelpShow("itemcode", Me.Name, itemcdfm.Text, "itemcode", sBranCode, "")
        itemcdfm.Focus()
    End Sub

    Private Sub h_itemcdto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles h_itemcdto.Click
        itemcdto.Text = HelpShow("itemcode", Me.Name, itemcdto.Text, "itemcode", sBranCode, "")
        itemcdto.Focus()
    End Sub

    Private Sub itemcdfm_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles itemcdfm.KeyDown
        If e.KeyCode = Keys.F2 Then
            itemcdfm.Text = HelpShow("itemcode", Me.Name, itemcdfm.Text, "itemcode", sBranCode, "")
            itemcdfm.Focus()
        End If
    End Sub

    Private Sub itemcdto_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles itemcdto.KeyDown
        If e.KeyCode = Keys.F2 Then
            itemcdto.Text = HelpShow("itemcode", Me.Name, itemcdto.Text, "itemcode", sBranCode, "")
            itemcdto.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Brand lookups work the same way as the item lookups, with "itembrand" as the source and
    ''' "brandcode" as the field.
    ''' </summary>
    Private Sub h_brandcdfm_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles h_brandcdfm.Click
        brandcdfm.Text = HelpShow("itembrand", Me.Name, brandcdfm.Text, "brandcode", sBranCode, "")
        brandcdfm.Focus()
    End Sub

    Private Sub h_brandcdto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles h_brandcdto.Click
        brandcdto.Text = HelpShow("itembrand", Me.Name, brandcdto.Text, "brandcode", sBranCode, "")
        brandcdto.Focus()
    End Sub

    Private Sub brandcdfm_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles brandcdfm.KeyDown
        If e.KeyCode = Keys.F2 Then
            brandcdfm.Text = HelpShow("itembrand", Me.Name, brandcdfm.Text, "brandcode", sBranCode, "")
            brandcdfm.Focus()
        End If
    End Sub

    Private Sub brandcdto_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles brandcdto.KeyDown
        If e.KeyCode = Keys.F2 Then
            brandcdto.Text = HelpShow("itembrand", Me.Name, brandcdto.Text, "brandcode", sBranCode, "")
            brandcdto.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Checks the date limit, builds the branch and location lists, normalises the item range, then
    ''' queries, binds and totals. Each check that fails shows a message and exits before the cursor
    ''' changes or the grid is touched.
    ''' </summary>
    Private Sub cmdShowReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShowReport.Click
        mdatefm = datefm.Value
        mdateto = dateto.Value
        ' The day count runs from the From date to today and includes both ends. With a limit of
        ' 90 and a From date 100 days back, the count is 101. The dates are then reset to today
        ' minus 89, the earliest From date whose count is 90, and that date plus 30, and the run
        ' stops so the user can run it again. Only the From date is checked.
        If sReportLimitDays <> 0 Then
            Dim nLimitTaken As Integer = 0
            nLimitTaken = DateDiff(DateInterval.Day, mdatefm, Now())
            nLimitTaken = nLimitTaken + 1
            If nLimitTaken > sReportLimitDays Then
                mdatefm = Now().AddDays((sReportLimitDays - 1) * -1)
                mdateto = mdatefm.AddDays(30)
                MsgBox("Please dont use date beyond { " & Format(mdatefm, sDTDefaultFMT) & " } ")
                datefm.Value = mdatefm
                dateto.Value = mdateto
                Exit Sub
            End If
        End If

        ' sbranlist is rebuilt on every run. Each checked item is uppercased and split on "-", and
        ' only the first piece is kept. For example, "01 - Head Office" and "03 - Store" give "01
        ' ,03 ". The codes go unquoted into IN(...).
        sbranlist = ""
        For Each chck As Object In BranchList.CheckedItems
            If Len(Trim(sbranlist)) <> 0 Then sbranlist = sbranlist & ","
            Dim ss As String, delimiters() As String, words() As String
            ss = UCase(chck.ToString)
            delimiters = New String() {"-"}
            words = ss.Split(delimiters, StringSplitOptions.RemoveEmptyEntries)
            For Each Substring As String In words
                sbranlist = sbranlist & Substring
                Exit For
            Next
        Next
        ' At least one branch must be checked; there is no "all branches" default.
        If Len(Trim(sbranlist)) <= 0 Then
            MsgBox("Invalid Branch Selection!")
            Exit Sub
        End If

        ' Locations are built the same way as branches, also without quotes. An empty list adds no
        ' location condition, so all locations are included.
        Dim slist As String = ""
        For Each chck As Object In localist.CheckedItems
            If Len(Trim(slist)) <> 0 Then slist = slist & ","
            Dim s As String, delimiters() As String, words() As String
            s = UCase(chck.ToString)
            delimiters = New String() {"-"}
            words = s.Split(delimiters, StringSplitOptions.RemoveEmptyEntries)
            For Each Substring As String In words
                slist = slist & Substring
                Exit For
            Next
        Next

        ' A From code with a blank To becomes a one-code range. For example, item From "A100" with
        ' To blank gives A100–A100. The same applies to brands.
        If Len(Trim(itemcdfm.Text)) <> 0 And Len(Trim(itemcdto.Text)) <= 0 Then itemcdto.Text = itemcdfm.Text
        If Len(Trim(brandcdfm.Text)) <> 0 And Len(Trim(brandcdto.Text)) <= 0 Then brandcdto.Text = brandcdfm.Text

        misErrors = 0
        If misErrors <= 0 And (Len(Trim(itemcdfm.Text)) > 0 Or Len(Trim(itemcdto.Text)) > 0) Then
            ' Fills whichever end is blank from the other and trims both, so a To-only entry also
            ' becomes a one-code range.
            itemcdto.Text = IIf(Len(Trim(itemcdfm.Text)) > 0 And Len(Trim(itemcdto.Text)) <= 0, Trim(itemcdfm.Text), Trim(itemcdto.Text))
            itemcdfm.Text = IIf(Len(Trim(itemcdfm.Text)) <= 0 And Len(Trim(itemcdto.Text)) > 0, Trim(itemcdto.Text), Trim(itemcdfm.Text))
            ' This is a string comparison, so From "B9" with To "B10" is rejected, because "B10"
            ' sorts before "B9" as text. The brand range is not checked this way.
            If misErrors <= 0 And Trim(itemcdto.Text) < Trim(itemcdfm.Text) Then
                misErrors += 1
                MsgBox("Code <To> must be greater or equal to Code <From>")
            End If
        End If
        If misErrors > 0 Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        ' Three grouped parts are joined with UNION ALL: the net movement before the From date,
        ' receipts in the period (drcrsign=1) and issues in the period (drcrsign=-1). The outer
        ' query sums them per branch and item. The opening net lands in DrQty, so for opening 5,
        ' receipts 3 and issues 10, DrQty is 8, CrQty is 10, and BalQty is −2, which is listed.
        mQuery = "select BranCode,ItemCode,ItemDesc,BrandDesc,"
        mQuery = mQuery + "sum(drqty) as DrQty,sum(dramnt) as DrAmnt,sum(crqty) as CrQty,sum(cramnt) as CrAmnt,"
        mQuery = mQuery + "(sum(drqty)-sum(crqty)) as BalQty,(sum(dramnt)-sum(cramnt)) as BalAmnt "
        mQuery = mQuery + "from ("
        mQuery = mQuery + "select a.brancode,a.itemcode,b.itemdesc,e.branddesc,"
        ' abs() followed by multiplying by drcrsign takes the sign from drcrsign rather than from
        ' the stored qty; isnull counts a null qty as 0. A row with drcrsign 0 adds nothing here
        ' and matches neither period part.
        mQuery = mQuery + "sum(abs(isnull(a.qty,0))*a.drcrsign) as drqty,sum(abs(isnull(a.costamnt,0))*a.drcrsign) as dramnt,"
        ' Zero placeholder columns keep the three parts the same width; the first part's aliases
        ' name the columns.
        mQuery = mQuery + "0.0000 as crqty,0.0000 as cramnt "
        ' sYearTag is appended to the transaction and item table names, but not to icitembrands.
        mQuery = mQuery + "from ((ictran" & sYearTag & " a "
        ' Left joins keep transactions whose item or brand is missing, with null descriptions. A
        ' brand filter on b.brandcode still drops those rows.
        mQuery = mQuery + "left join icitems" & sYearTag & " b on b.itemcode=a.itemcode) left join icitembrands e on e.brandcode=b.brandcode) "
        mQuery = mQuery + "where (a.iscancel is null or a.iscancel<=0) and a.stcktran=1 "
        ' The opening part is strictly before the From date, and the period parts use BETWEEN,
        ' which includes both ends. This way a voucher on the From date is counted once, in the
        ' period.
        mQuery = mQuery + "and a.vochdate<'" & Format(mdatefm, sDtQuery) & "' "
        If Len(Trim(sbranlist)) > 0 Then
            mQuery = mQuery + "and a.brancode in(" & sbranlist & ") "
        End If

        If Len(Trim(slist)) > 0 Then
            mQuery = mQuery + "and a.locacode in(" & slist & ") "
        End If
        If Len(Trim(itemcdfm.Text)) > 0 Or Len(Trim(itemcdto.Text)) > 0 Then
            ' Single quotes are doubled so that a code containing an apostrophe stays inside the
            ' SQL literal.
            mQuery = mQuery + "and (a.itemcode between '" & Replace(Trim(itemcdfm.Text), "'", "''") & "' and '" & Replace(Trim(itemcdto.Text), "'", "''") & "') "
        End If
        ' The brand filter applies only when the From brand is filled. Its To end was filled from
        ' From at the top if it was blank. Brand values are not trimmed, unlike item codes.
        If Len(Trim(brandcdfm.Text)) <> 0 Then
            mQuery = mQuery + "and (b.brandcode between '" & Replace(brandcdfm.Text, "'", "''") & "' and '" & Replace(brandcdto.Text, "'", "''") & "') "
        End If
        mQuery = mQuery + "group by a.brancode,a.itemcode,b.itemdesc,e.branddesc "
        mQuery = mQuery + "union all "
        mQuery = mQuery + "select a.brancode,a.itemcode,b.itemdesc,e.branddesc,"
        mQuery = mQuery + "sum(abs(isnull(a.qty,0))*a.drcrsign),sum(abs(isnull(a.costamnt,0))*a.drcrsign),"
        mQuery = mQuery + "0,0 "
        mQuery = mQuery + "from ((ictran" & sYearTag & " a "
        mQuery = mQuery + "left join icitems" & sYearTag & " b on b.itemcode=a.itemcode) left join icitembrands e on e.brandcode=b.brandcode) "
        mQuery = mQuery + "where (a.iscancel is null or a.iscancel<=0) and a.stcktran=1 and a.drcrsign=1 "
        mQuery = mQuery + "and a.vochdate between '" & Format(mdatefm, sDtQuery) & "' and '" & Format(mdateto, sDtQuery) & "' "
        If Len(Trim(sbranlist)) > 0 Then
            mQuery = mQuery + "and a.brancode in(" & sbranlist & ") "
        End If
        If Len(Trim(slist)) > 0 Then
            mQuery = mQuery + "and a.locacode in(" & slist & ") "
        End If
        If Len(Trim(itemcdfm.Text)) > 0 Or Len(Trim(itemcdto.Text)) > 0 Then
            mQuery = mQuery + "and (a.itemcode between '" & Replace(Trim(itemcdfm.Text), "'", "''") & "' and '" & Replace(Trim(itemcdto.Text), "'", "''") & "') "
        End If
        If Len(Trim(brandcdfm.Text)) <> 0 Then
            mQuery = mQuery + "and (b.brandcode between '" & Replace(brandcdfm.Text, "'", "''") & "' and '" & Replace(brandcdto.Text, "'", "''") & "') "
        End If
        mQuery = mQuery + "group by a.brancode,a.itemcode,b.itemdesc,e.branddesc "
        mQuery = mQuery + "union all "
        mQuery = mQuery + "select a.brancode,a.itemcode,b.itemdesc,e.branddesc,"
        mQuery = mQuery + "0,0,"
        ' Issues are summed as absolute values, so CrQty and CrAmnt are positive and the outer
        ' subtraction gives the balance.
        mQuery = mQuery + "sum(abs(isnull(a.qty,0))),sum(abs(isnull(a.costamnt,0))) "
        mQuery = mQuery + "from ((ictran" & sYearTag & " a "
        mQuery = mQuery + "left join icitems" & sYearTag & " b on b.itemcode=a.itemcode) left join icitembrands e on e.brandcode=b.brandcode) "
        mQuery = mQuery + "where (a.iscancel is null or a.iscancel<=0) and a.stcktran=1 and a.drcrsign=-1 "
        mQuery = mQuery + "and a.vochdate between '" & Format(mdatefm, sDtQuery) & "' and '" & Format(mdateto, sDtQuery) & "' "
        If Len(Trim(sbranlist)) > 0 Then
            mQuery = mQuery + "and a.brancode in(" & sbranlist & ") "
        End If
        If Len(Trim(slist)) > 0 Then
            mQuery = mQuery + "and a.locacode in(" & slist & ") "
        End If
        If Len(Trim(itemcdfm.Text)) > 0 Or Len(Trim(itemcdto.Text)) > 0 Then
            mQuery = mQuery + "and (a.itemcode between '" & Replace(Trim(itemcdfm.Text), "'", "''") & "' and '" & Replace(Trim(itemcdto.Text), "'", "''") & "') "
        End If
        If Len(Trim(brandcdfm.Text)) <> 0 Then
            mQuery = mQuery + "and (b.brandcode between '" & Replace(brandcdfm.Text, "'", "''") & "' and '" & Replace(brandcdto.Text, "'", "''") & "') "
        End If
        mQuery = mQuery + "group by a.brancode,a.itemcode,b.itemdesc,e.branddesc "
        mQuery = mQuery + ") dt "
        mQuery = mQuery + "group by brancode,itemcode,itemdesc,branddesc "
        ' Only the quantity balance decides which rows are kept; a negative amount balance with a
        ' non-negative quantity is not listed.
        mQuery = mQuery + "having (sum(drqty)-sum(crqty))<0 "
        mQuery = mQuery + "order by brancode,itemcode,itemdesc,branddesc "
        ' The grid setup below uses a "rowid" column, which is not in the SELECT list, so the
        ' table returned here must carry it.
        dtTable = getdataseq(dsnCompType, dsnCompStr, mQuery)

        ' Binding to DefaultView lets grid sorting act on the view, while Compute below still
        ' totals the whole table.
        DataGridView1.DataSource = dtTable.DefaultView
        With DataGridView1
            .ReadOnly = True
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToResizeColumns = True
            .ColumnHeadersVisible = True
            .DefaultCellStyle.WrapMode = DataGridViewTriState.True
            .SelectionMode = DataGridViewSelectionMode.CellSelect
            .MultiSelect = True
        End With
        With DataGridView1
            .Columns("rowid").Width = 75 : .Columns("rowid").HeaderText = "S.No."
            .Columns("BranCode").Width = 50
            .Columns("ItemCode").Width = 100
            .Columns("ItemDesc").Width = 300
            .Columns("BrandDesc").Width = 100
            .Columns("DrQty").Width = 100 : .Columns("DrQty").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("DrAmnt").Width = 100 : .Columns("DrAmnt").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("CrQty").Width = 100 : .Columns("CrQty").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("CrAmnt").Width = 100 : .Columns("CrAmnt").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("BalQty").Width = 100 : .Columns("BalQty").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("BalAmnt").Width = 100 : .Columns("BalAmnt").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End With
        Me.Cursor = Cursors.Default
        ' The boxes are cleared first. If Compute fails, or returns DBNull for an empty result, the
        ' assignment error is skipped and the box stays empty.
        tqty.Text = "" : tamount.Text = ""
        On Error Resume Next
        tqty.Text = dtTable.Compute("sum(balqty)", "")
        tamount.Text = dtTable.Compute("sum(balamnt)", "")
        On Error GoTo 0
        ' AlowPrnt decides whether the print button is shown at all; this decides whether it is
        ' enabled, which is only when the run returned rows.
        If DataGridView1.RowCount > 0 Then
            cmdPrnt.Enabled = True
        Else
            cmdPrnt.Enabled = False
        End If
    End Sub
    Private Sub cmdPrvw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call RefrPrnt(1)
    End Sub

    Private Sub cmdPrnt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrnt.Click
        Call RefrPrnt(2)
    End Sub
    ''' <summary>
    ''' Checks that the grid has rows, turns it into HTML with ConvertToHtmlFile and shows it in
    ''' ShowHTMLRpt's browser control. The dialog is modal and is disposed once it closes. Both the
    ''' preview and print handlers end in this same dialog.
    ''' </summary>
    Private Sub RefrPrnt(destout As Integer)
        misErrors = 0
        If misErrors > 0 Then Exit Sub
        ' AllowUserToAddRows is False after a run, so Rows.Count is the number of data rows.
        If DataGridView1.Rows.Count <= 0 Then
            Me.Cursor = Cursors.Default
            MsgBox("Data not exist for selected criteria")
            Exit Sub
        End If
        Me.Cursor = Cursors.Default
        Dim htmlstr As String = ""
        htmlstr = ConvertToHtmlFile()
        Me.Cursor = Cursors.Default

        Dim ogl As New ShowHTMLRpt
        With ogl
            .WebBrowser1.DocumentText = htmlstr
            .ShowDialog()
        End With
        ogl.Dispose()

    End Sub
    Private Sub ICNegaStck_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExt.Click
        Me.Close()
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    ''' <summary>
    ''' The default file name is the form's Name plus ".xls". The grid, not dtTable, is passed to
    ''' ExportToCsv, so what the grid shows is what is exported.
    ''' </summary>
    Private Sub ExportToExcelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportToExcelToolStripMenuItem.Click
        If DataGridView1.Rows.Count <= 0 Then
            MsgBox("No Data Exist to Export!")
            Exit Sub
        End If
        Dim ofdlg As New SaveFileDialog
        ofdlg.Filter = "Excel Documents (*.xls)|*.xls"
        ofdlg.FileName = Trim(Me.Name) + ".xls"
        If ofdlg.ShowDialog() = DialogResult.OK Then
            ExportToCsv(DataGridView1, ofdlg.FileName)
        End If
    End Sub

    Private Sub ExitToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem2.Click
        Me.Close()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Opens the item ledger for the clicked row's item and branch. On a header double-click,
    ''' RowIndex is −1 and the row lookup raises an error, which Resume Next skips; mCode stays ""
    ''' and nothing opens. A DBNull item code is skipped the same way.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        Dim mbran As Decimal = 0
        Dim mCode As String = ""
        On Error Resume Next
        With DataGridView1
            mCode = .Rows(e.RowIndex).Cells("itemcode").Value
            ' Val turns the branch code into a number, so "01" is passed as 1.
            mbran = Val(.Rows(e.RowIndex).Cells("brancode").Value)
        End With
        If Len(Trim(mCode)) > 0 Then
            ADLinkDoc.ShowSource("View Item Ledger", mCode, mbran)
        End If
        On Error GoTo 0
    End Sub


    ''' <summary>
    ''' ClearSelected only removes the highlight; the loop then checks every branch.
    ''' </summary>
    Private Sub BranAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BranAll.Click
        Dim n As Integer
        BranchList.ClearSelected()
        For n = 0 To BranchList.Items.Count - 1
            BranchList.SetItemCheckState(n, CheckState.Checked)
        Next
    End Sub

    ''' <summary>
    ''' Both location buttons change only check states, which are what cmdShowReport_Click reads.
    ''' </summary>
    Private Sub locaall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles locaall.Click
        Dim n As Integer
        localist.ClearSelected()
        For n = 0 To localist.Items.Count - 1
            localist.SetItemCheckState(n, CheckState.Checked)
        Next
    End Sub

    Private Sub locanone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles locanone.Click
        Dim n As Integer
        localist.ClearSelected()
        For n = 0 To localist.Items.Count - 1
            localist.SetItemCheckState(n, CheckState.Unchecked)
        Next
    End Sub

    ''' <summary>
    ''' Checks only the branch matching sBranCode and unchecks the rest, which restores the starting
    ''' state from Load. Load compares the raw brancode value, while this compares the numeric value
    ''' of the listed code.
    ''' </summary>
    Private Sub BranDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BranDefault.Click
        Dim n As Integer
        BranchList.ClearSelected()
        For n = 0 To BranchList.Items.Count - 1
            BranchList.SelectedItem = n
            ' The numeric value of the code before the first dash is compared with sBranCode.
            If Val(Split(BranchList.Items(n).ToString, "-")(0)) = sBranCode Then
                BranchList.SetItemCheckState(n, CheckState.Checked)
            Else
                BranchList.SetItemCheckState(n, CheckState.Unchecked)
            End If
        Next
    End Sub

    Private Sub DataGridView1_CellContentClick_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    ''' <summary>
    ''' Does the same as the Excel menu item: it needs grid rows, offers the form name plus ".xls",
    ''' and passes the grid to ExportToCsv.
    ''' </summary>
    Private Sub cmdXLS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If DataGridView1.Rows.Count <= 0 Then
            MsgBox("No Data Exist to Export!")
            Exit Sub
        End If
        Dim ofdlg As New SaveFileDialog
        ofdlg.Filter = "Excel Documents (*.xls)|*.xls"
        ofdlg.FileName = Trim(Me.Name) + ".xls"
        If ofdlg.ShowDialog() = DialogResult.OK Then
            ExportToCsv(DataGridView1, ofdlg.FileName)
        End If
    End Sub


    ''' <summary>
    ''' Builds an HTML page with a company and period heading, a table of the grid's visible columns
    ''' using their header text, one row per grid row, and a totals row. Null or blank cells become
    ''' &amp;nbsp so that empty cells keep their borders. The period is read from the pickers at
    ''' print time, not from the dates used by the last query.
    ''' </summary>
    Private Function ConvertToHtmlFile() As String
        Dim sb As StringBuilder = New StringBuilder()
        sb.Append("<html xmlns='http://www.w3.org/1999/xhtml'>")
        sb.Append("<head>")
        sb.Append("<title>")
        sb.Append("</title>")
        sb.Append("<style>")
        sb.Append("p.ex1 {")
        sb.Append("padding-bottom: 25px;")
        sb.Append("}")
        sb.Append("</style>")
        sb.Append("</head>")
        sb.Append("<body>")

        sb.Append("<br />")
        sb.Append("<center><h1>" & scompnameprint & "</center></h1>")
        sb.Append("<center><h3>Negative Stock</center></h3>")
        sb.Append("<center><h3>For the period : " & Format(datefm.Value, sDTDefaultFMT) & " - " & Format(dateto.Value, sDTDefaultFMT) & "</center></h3>")
        sb.Append("<br />")
        ''Export display data from Data Grid
        Dim aListShow As String = ""
        aListShow = "ROWID,BRANCODE,ITEMCODE,ITEMDESC,BRANDDESC,DRQTY,DRAMNT,"
        aListShow += "CRQTY,CRAMNT,BALQTY,BALAMNT"
        Dim aListTot As String = ""
        ' Names of the right-aligned numeric columns. The check below is a substring test on this
        ' comma-joined text; with the current column names only ROWID and the six amount and
        ' quantity columns match.
        aListTot = "ROWID,DRQTY,DRAMNT,CRQTY,CRAMNT,BALQTY,BALAMNT"
        sb.Append("<p class='ex1'>")
        sb.Append("<table width='100%' align='center' border='1px' cellpadding='5' cellspacing='0' ")
        sb.Append("style='border: solid 1px blue; font-size: x-small;'>")
        sb.Append("<tr align='center' valign='top'>")
        For j As Integer = 0 To Me.DataGridView1.Columns.Count - 1
            If Me.DataGridView1.Columns(j).Visible = True Then
                sb.Append("<td align='center' valign='top' style='border: solid 1px blue;'>")
                sb.Append(Me.DataGridView1.Columns(j).HeaderText)
                sb.Append("</td>")
            End If
        Next
        sb.Append("</tr>")

        For i As Integer = 0 To Me.DataGridView1.Rows.Count - 1
            sb.Append("<tr align='left' valign='top'>")
            For j As Integer = 0 To Me.DataGridView1.Columns.Count - 1
                If Me.DataGridView1.Columns(j).Visible = True Then
                    ' Column names are uppercased before the test, so "DrQty" matches "DRQTY".
                    If aListTot.Contains(DataGridView1.Columns(j).Name.ToUpper) Then
                        sb.Append("<td align='right' valign='top' style='border: solid 1px blue;'>")
                        If IsDBNull(Me.DataGridView1.Rows(i).Cells(j).Value) Then
                            sb.Append("&nbsp")
                        Else
                            If Len(Trim(Me.DataGridView1.Rows(i).Cells(j).Value)) <= 0 Then
                                sb.Append("&nbsp")
                            Else
                                sb.Append(Me.DataGridView1.Rows(i).Cells(j).Value)
                            End If
                        End If
                    Else
                        sb.Append("<td align='left' valign='top' style='border: solid 1px blue;'>")
                        If IsDBNull(Me.DataGridView1.Rows(i).Cells(j).Value) Then
                            sb.Append("&nbsp")
                        Else
                            If Len(Trim(Me.DataGridView1.Rows(i).Cells(j).Value)) <= 0 Then
                                sb.Append("&nbsp")
                            Else
                                sb.Append(Me.DataGridView1.Rows(i).Cells(j).Value)
                            End If
                        End If
                    End If
                    sb.Append("</td>")
                End If
            Next
            sb.Append("</tr>")
        Next
        ' The totals row has a fixed eleven cells: seven blank, "Total :", one blank, then tqty
        ' and tamount. These sit under CrQty, BalQty and BalAmnt only when the grid shows exactly
        ' its eleven columns in query order with rowid first.
        sb.Append("<tr align='center' valign='top'>")
        sb.Append("<td align='right' valign='top' style='border: solid 1px blue;'>")
        sb.Append("</td>")
        sb.Append("<td align='left' valign='top' style='border: solid 1px blue;'>")
        sb.Append("</td>")
        sb.Append("<td align='left' valign='top' style='border: solid 1px blue;'>")
        sb.Append("</td>")
        sb.Append("<td align='left' valign='top' style='border: solid 1px blue;'>")
        sb.Append("</td>")
        sb.Append("<td align='left' valign='top' style='border: solid 1px blue;'>")
        sb.Append("</td>")
        sb.Append("<td align='left' valign='top' style='border: solid 1px blue;'>")
        sb.Append("</td>")
        sb.Append("<td align='left' valign='top' style='border: solid 1px blue;'>")
        sb.Append("</td>")
        sb.Append("<td align='left' valign='top' style='border: solid 1px blue;'>")
        sb.Append("Total : ")
        sb.Append("</td>")
        sb.Append("<td align='left' valign='top' style='border: solid 1px blue;'>")
        sb.Append("</td>")
        sb.Append("<td align='center' valign='top' style='border: solid 1px black;'>")
        ' The totals are the text boxes filled by the last run, not recomputed here, so they are
        ' blank when Compute failed.
        sb.Append(tqty.Text)
        sb.Append("</td>")
        sb.Append("<td align='right' valign='top' style='border: solid 1px black;'>")
        sb.Append(tamount.Text)
        sb.Append("</td>")
        sb.Append("</tr>")
        sb.Append("</table>")
        sb.Append("</p>")

        sb.Append("</body>")
        sb.Append("</html>")
        Return sb.ToString()
    End Function
End Class

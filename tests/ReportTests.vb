' The Negative Stock report through the form, against db/sample.sql.
Public Class ReportTests

    ''' <summary>
    ''' The form as OpenForm leaves it: all branches are listed, only the configured branch is
    ''' checked, and no location is checked.
    ''' </summary>
    <Fact>
    Sub StartShowsTitleBranchesLocationsAndPrintRight()
        Using f = OpenForm()
            Assert.Equal("Negative Stock @ Demo Trading (ADMIN) Ver. ", f.Text)
            Assert.Equal({"1 - Main Branch", "2 - City Branch", "3 - Port Branch"}, f.BranchList.Items.Cast(Of Object).Select(Function(i) i.ToString))
            Assert.Equal({"1 - Main Branch"}, f.BranchList.CheckedItems.Cast(Of Object).Select(Function(i) i.ToString))
            Assert.Equal({"1 - Main Store", "2 - Show Room"}, f.localist.Items.Cast(Of Object).Select(Function(i) i.ToString))
            Assert.Equal(0, f.localist.CheckedItems.Count)
            Assert.True(f.cmdPrnt.Available)
        End Using
        ' Any later OpenForm reloads sAccess through LoadSettings, so this change does not carry
        ' into other tests.
        sAccess = "1110111"
        ' The form is built directly, not through OpenForm, so LoadSettings does not overwrite the
        ' changed sAccess.
        Using f As New ICNegaStck
            f.Show()
            Assert.False(f.cmdPrnt.Available)
        End Using
    End Sub

    <Fact>
    Sub ShowListsTheRowsBelowZeroWithTotals()
        Using f = OpenForm()
            f.cmdShowReport.PerformClick()
            Assert.Equal({"1 A100 -2 -20", "1 A300 -2 -16"}, Rows(f))
            Dim r = f.DataGridView1.Rows(0)
            ' The balance is debit minus credit: DrQty 8 minus CrQty 10 gives BalQty -2, and
            ' DrAmnt 80 minus CrAmnt 100 gives -20, as in the first row above.
            Assert.Equal({1D, 8D, 80D, 10D, 100D}, {r.Cells("rowid").Value, r.Cells("DrQty").Value, r.Cells("DrAmnt").Value, r.Cells("CrQty").Value, r.Cells("CrAmnt").Value}.Select(Function(v) CDec(v)))
            Assert.Equal("S.No.", f.DataGridView1.Columns("rowid").HeaderText)
            ' The totals sum the rows: -2 + -2 = -4 and -20 + -16 = -36.
            Assert.Equal(-4D, CDec(f.tqty.Text))
            Assert.Equal(-36D, CDec(f.tamount.Text))
            Assert.True(f.cmdPrnt.Enabled)
        End Using
    End Sub

    <Fact>
    Sub ShowFiltersOnBranchesItemsAndBrands()
        Using f = OpenForm()
            f.BranAll.PerformClick()
            f.cmdShowReport.PerformClick()
            ' With every branch checked, the rows of branches 2 and 3 follow those of branch 1.
            Assert.Equal({"1 A100 -2 -20", "1 A300 -2 -16", "2 A100 -1 -10", "3 A200 -7 -70"}, Rows(f))
            f.BranDefault.PerformClick()
            ' The range A200 to A400 drops A100 and keeps A300, because A200 has no row below zero
            ' in branch 1.
            f.itemcdfm.Text = "A200" : f.itemcdto.Text = "A400"
            f.cmdShowReport.PerformClick()
            Assert.Equal({"1 A300 -2 -16"}, Rows(f))
            ' Clearing both code boxes lifts the item range, so only the brand B01 filters, which
            ' leaves A100.
            f.itemcdfm.Text = "" : f.itemcdto.Text = ""
            f.brandcdfm.Text = "B01"
            f.cmdShowReport.PerformClick()
            Assert.Equal({"1 A100 -2 -20"}, Rows(f))
        End Using
    End Sub

    <Fact>
    Sub ShowWithNoBranchSaysInvalidBranchSelection()
        Using f = OpenForm()
            f.BranchList.SetItemChecked(0, False)
            Assert.Equal("Invalid Branch Selection!", MsgOf(Sub() f.cmdShowReport.PerformClick()))
            ' The check stops the report before any query, and the grid stays empty.
            Assert.Equal(0, f.DataGridView1.Rows.Count)
        End Using
    End Sub

    <Fact>
    Sub ShowWithItemToBelowFromSaysSo()
        Using f = OpenForm()
            f.itemcdfm.Text = "A300" : f.itemcdto.Text = "A100"
            Assert.Equal("Code <To> must be greater or equal to Code <From>", MsgOf(Sub() f.cmdShowReport.PerformClick()))
            Assert.Equal(0, f.DataGridView1.Rows.Count)
        End Using
    End Sub

    <Fact>
    Sub ShowWithFromBeyondTheDayLimitResetsTheDates()
        Using f = OpenForm()
            ' This is set after OpenForm, because OpenForm's LoadSettings would reset it. With 90
            ' days the earliest date is Now minus 89 days; a start 100 days back is beyond it, so
            ' the from date is moved to the limit and the to date to the limit plus 30 days.
            sReportLimitDays = 90
            f.datefm.Value = Today.AddDays(-100)
            Dim limit As Date = Now.AddDays(-89)
            Assert.Equal("Please dont use date beyond { " & Format(limit, "dd/MMM/yyyy") & " } ", MsgOf(Sub() f.cmdShowReport.PerformClick()))
            Assert.Equal(limit.Date, f.datefm.Value.Date)
            Assert.Equal(limit.AddDays(30).Date, f.dateto.Value.Date)
            Assert.Null(f.DataGridView1.DataSource)
            ' Run again on the reset dates: the report runs.
            Assert.Null(MsgOf(Sub() f.cmdShowReport.PerformClick()))
            Assert.NotNull(f.DataGridView1.DataSource)
        End Using
    End Sub

    <Fact>
    Sub EnterMovesToTheNextField()
        ' Keys go through the form's own message loop, as when the program runs it.
        LoadSettings()
        Using f As New ICNegaStck
            Dim ticks As Integer = 0, landed As String = ""
            Dim t As New Timer With {.Interval = 300}
            AddHandler t.Tick, Sub()
                                   ticks += 1
                                   If ticks = 2 Then f.itemcdfm.Focus()
                                   If ticks = 3 Then SendKeys.Send("{ENTER}")
                                   If ticks = 5 Then landed = f.ActiveControl.Name : f.Close()
                               End Sub
            t.Start()
            f.ShowDialog()
            t.Stop()
            Assert.Equal("itemcdto", landed)
        End Using
    End Sub

    <Fact>
    Sub BranchButtonsCheckAllOrTheCurrentBranch()
        Using f = OpenForm()
            f.BranAll.PerformClick()
            ' Three is every branch in the sample's branch table.
            Assert.Equal(3, f.BranchList.CheckedItems.Count)
            f.BranDefault.PerformClick()
            Assert.Equal({"1 - Main Branch"}, f.BranchList.CheckedItems.Cast(Of Object).Select(Function(i) i.ToString))
        End Using
    End Sub

    <Fact>
    Sub CloseFileExitAndExitCloseTheWindow()
        ' There is no Using here: each command is expected to close the shown form, and closing a
        ' form opened with Show disposes it.
        Dim f = OpenForm()
        f.cmdExt.PerformClick()
        Assert.True(f.IsDisposed)
        f = OpenForm()
        f.ExitToolStripMenuItem2.PerformClick()
        Assert.True(f.IsDisposed)
        f = OpenForm()
        f.ExitToolStripMenuItem.PerformClick()
        Assert.True(f.IsDisposed)
    End Sub
End Class

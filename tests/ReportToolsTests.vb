' The look-ups, the item ledger, export, print and the location buttons of the report form.
Public Class ReportToolsTests

    ''' <summary>
    ''' Each look-up opens a HelpGrid modally, and WithModal answers it from a timer.
    ''' </summary>
    <Fact>
    Sub LookupsPutThePickedCodeInTheBox()
        Using f = OpenForm()
            ' ">" then Enter on the second row, and a double-click on a row.
            WithModal(Sub() f.h_itemcdfm.PerformClick(), Sub(w) SendKeys.Send("{DOWN}{ENTER}"))
            Assert.Equal("A200", f.itemcdfm.Text)
            ' Column 1, row 1 is the second row; PickRow reads ReturnField from that row whatever
            ' column was clicked, so the second brand in code order, B02, comes back.
            Dim pick As Action(Of Form) = Sub(w) Raise(CType(w, HelpGrid).DataGridView1, "OnCellDoubleClick", New DataGridViewCellEventArgs(1, 1))
            ' The list is disposed once closed, so its rows are read while it is open.
            Dim codes As Object() = Nothing
            ' F2 in the code box opens the same list as its ">" button.
            WithModal(Sub() Raise(f.itemcdto, "OnKeyDown", New KeyEventArgs(Keys.F2)), Sub(w)
                                                                                           codes = CType(w, HelpGrid).DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(0).Value).ToArray()
                                                                                           pick(w)
                                                                                       End Sub)
            Assert.Equal({"A100", "A200", "A300", "A400"}, codes)
            Assert.Equal("A200", f.itemcdto.Text)
            WithModal(Sub() f.h_brandcdfm.PerformClick(), pick)
            Assert.Equal("B02", f.brandcdfm.Text)
            WithModal(Sub() f.h_brandcdto.PerformClick(), pick)
            Assert.Equal("B02", f.brandcdto.Text)
            ' Closed without a pick, the box keeps its code.
            f.brandcdfm.Text = "B01"
            ' With no answer, WithModal closes the list after ten ticks, Picked stays Nothing, and
            ' HelpShow returns the box's current code.
            Assert.IsType(Of HelpGrid)(WithModal(Sub() Raise(f.brandcdfm, "OnKeyDown", New KeyEventArgs(Keys.F2))))
            Assert.Equal("B01", f.brandcdfm.Text)
        End Using
    End Sub

    <Fact>
    Sub DoubleClickOnARowShowsItsItemLedger()
        Using f = OpenForm()
            f.BranAll.PerformClick()
            f.cmdShowReport.PerformClick()
            ' The ledger is disposed once closed, so it is read while it is open.
            Dim title As String = Nothing, lines As String() = Nothing
            ' Column 2 of row 0 is the A100 row of branch 1.
            WithModal(Sub() Raise(f.DataGridView1, "OnCellDoubleClick", New DataGridViewCellEventArgs(2, 0)), Sub(w)
                                                                                                                   title = w.Text
                                                                                                                   lines = CType(w, HelpGrid).DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Format("{0:yyyy-MM-dd} {1} {2:0.##} {3:0.##}", r.Cells(0).Value, r.Cells(1).Value, r.Cells(2).Value, r.Cells(3).Value)).ToArray()
                                                                                                               End Sub)
            ' ShowSource builds the title from the title it is given, " : " and the item code.
            Assert.Equal("View Item Ledger : A100", title)
            ' The ledger is sorted by vochdate, with signed quantities and amounts: 5 + 3 - 10 =
            ' -2 and 50 + 30 - 100 = -20, the same as the report row's balance.
            Assert.Equal({"2026-02-10 1 5 50", "2026-03-05 2 3 30", "2026-03-20 1 -10 -100"}, lines)
        End Using
    End Sub

    <Fact>
    Sub ExportWritesTheGridToTheChosenFile()
        Using f = OpenForm()
            ' Before any report is shown, export refuses.
            Assert.Equal("No Data Exist to Export!", MsgOf(Sub() f.ExportToExcelToolStripMenuItem.PerformClick()))
            f.cmdShowReport.PerformClick()
            ' A random name in the temp folder keeps runs from clashing; the expected content is
            ' comma-separated text despite the .xls name.
            Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".xls")
            ' The save dialog opens with its file name box focused: the path goes there, then Enter.
            WithModal(Sub() f.ExportToExcelToolStripMenuItem.PerformClick(), Sub(w)
                                                                                   w.ActiveControl.Text = file
                                                                                   SendKeys.Send("{ENTER}")
                                                                               End Sub)
            ' The headers are the header texts, so rowid shows as "S.No."; a description holding a
            ' comma and quotes is wrapped in quotes with its quotes doubled.
            Assert.Equal({"S.No.,BranCode,ItemCode,ItemDesc,BrandDesc,DrQty,DrAmnt,CrQty,CrAmnt,BalQty,BalAmnt",
                          "1,1,A100,Steel Bolt,Acme,8.0000,80.0000,10.0000,100.0000,-2.0000,-20.0000",
                          "2,1,A300,""Paint Can """"Red"""", 1L"",Zenith,0.0000,0.0000,2.0000,16.0000,-2.0000,-16.0000"}, IO.File.ReadAllLines(file))
            IO.File.Delete(file)
        End Using
    End Sub

    <Fact>
    Sub PrintShowsTheHtmlReport()
        Using f = OpenForm()
            ' Before any report is shown, print refuses with a message.
            Assert.Equal("Data not exist for selected criteria", MsgOf(Sub() f.cmdPrnt.PerformClick()))
            f.cmdShowReport.PerformClick()
            ' With no answer given, WithModal returns the HTML window and closes it after ten
            ' ticks.
            Assert.IsType(Of ShowHTMLRpt)(WithModal(Sub() f.cmdPrnt.PerformClick()))
            ' Mono's WebBrowser reads its DocumentText back empty, so the HTML is taken from its maker.
            Dim html As String = GetType(ICNegaStck).GetMethod("ConvertToHtmlFile", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, Nothing)
            ' These fragments cover the company heading, the report title, the period from datefm
            ' and dateto in dd/MMM/yyyy, a data cell and both totals.
            For Each part In {"<h1>DEMO TRADING CO.", "<h3>Negative Stock", "For the period : 01/Mar/2026 - 31/Mar/2026", ">S.No.<", ">A300<", "Total : ", ">-4.0000<", ">-36.0000<"}
                Assert.Contains(part, html)
            Next
        End Using
    End Sub

    <Fact>
    Sub LocationButtonsCheckAndClearAllAndShowFiltersOnThem()
        Using f = OpenForm()
            f.locaall.PerformClick()
            Assert.Equal(2, f.localist.CheckedItems.Count)
            ' Unchecking the second location leaves only location 1.
            f.localist.SetItemChecked(1, False)
            f.cmdShowReport.PerformClick()
            ' In location 1 alone A100 has 5 - 10 = -5 and 50 - 100 = -50, and A300 drops out.
            Assert.Equal({"1 A100 -5 -50"}, Rows(f))
            f.locanone.PerformClick()
            Assert.Equal(0, f.localist.CheckedItems.Count)
            ' With no location checked the rows match the unfiltered report, so an empty location
            ' selection applies no location filter.
            f.cmdShowReport.PerformClick()
            Assert.Equal({"1 A100 -2 -20", "1 A300 -2 -16"}, Rows(f))
        End Using
    End Sub
End Class

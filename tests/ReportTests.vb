''' <summary>
''' Checks the rows that Show builds from the fixed data loaded by Harness. Each party or item gets
''' a row with one COL_yyyyMM column per month of the range, a Total column, and a closing TOTAL
''' row, measured by quantity or by value. Other tests cover the filter boxes, the branch choice,
''' the footer totals, the chart points and the saved range. The last two tests cover the checks
''' that stop a run before its query.
''' </summary>
Public Class ReportTests
    <Fact>
    Public Sub PartyWiseByQuantity()
        Dim frm As OESaleAnal = Open()
        Dim dt As DataTable = Report(frm)
        ' The range from 10 Jan to 9 Mar touches three months, which gives three month columns.
        Assert.Equal({"Code", "Descrip", "COL_202601", "COL_202602", "COL_202603", "Total"}, dt.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName))
        ' The return in February counts negative; the cancelled sale in March is left out.
        Assert.Equal({"C1|Alpha|15|-2|0|13", "C2|Beta|0|4|0|4", "C4|Same|1|0|3|4", "C5|Same|0|2|0|2", "|TOTAL: |16|4|3|23"}, Lines(dt))
        Assert.Equal(23, CDbl(frm.tqty.Text))
        ' The 485 comes from branch-1 netamnt 100+25+200−20+30+50+100. Branch 2's 40, the
        ' cancelled 1000 and April's 6 are all excluded.
        Assert.Equal(485, CDbl(frm.tamount.Text))
        ' The chart has one point per non-zero month cell, in row order, labelled with the
        ' description. C1's zero March cell gives no point.
        Assert.Equal("Alpha:15,Alpha:-2,Beta:4,Same:1,Same:3,Same:2", String.Join(",", frm.Chart1.Series(0).Points.Select(Function(p) p.Tag & ":" & p.Y)))
        ' Show saves the range in yyyy-MM-dd.
        Assert.Equal("2026-01-10", File.ReadAllText(sStartupPath & "\parameters\datefm.txt"))
        Assert.Equal("2026-03-09", File.ReadAllText(sStartupPath & "\parameters\dateto.txt"))
        frm.Close()
    End Sub

    <Fact>
    Public Sub ItemWiseByValue()
        Dim frm As OESaleAnal = Open()
        frm.showfilter.Text = "ITEM-WISE"
        frm.valuefilter.Text = "VALUE"
        ' I3's February value of 300 is 200 + 100.
        Assert.Equal({"I1|Bolt|100|-20|30|110", "I2|Nut, ""hex""|25|0|0|25", "I3|Paint|50|300|0|350", "|TOTAL: |175|280|30|485"}, Lines(Report(frm)))
        frm.Close()
    End Sub

    <Fact>
    Public Sub CodesWithNoDescriptionStillGetARow()
        ' In April, party C9 has no account row and item I9 no item row.
        Dim frm As OESaleAnal = Open()
        frm.datefm.Value = #4/1/2026#
        frm.dateto.Value = #4/30/2026#
        ' Only the April column exists, and the missing description is left empty.
        Assert.Equal({"C9||6|6", "|TOTAL: |6|6"}, Lines(Report(frm)))
        frm.showfilter.Text = "ITEM-WISE"
        Assert.Equal({"I9||6|6", "|TOTAL: |6|6"}, Lines(Report(frm)))
        frm.Close()
    End Sub

    <Fact>
    Public Sub EachFilterNarrowsTheRows()
        Dim frm As OESaleAnal = Open()
        Dim check = Sub(expected As String, box As TextBox, value As String, mode As String)
                        box.Text = value
                        frm.showfilter.Text = mode
                        Assert.Equal(expected, Codes(Report(frm)))
                        box.Text = ""
                    End Sub
        ' I1 was sold to C1 and C4. The trailing comma is the TOTAL row's empty Code.
        check("C1,C4,", frm.itemcdfm, "I1", "PARTY-WISE")
        check("C2,", frm.acctcdfm, "C2", "PARTY-WISE")
        check("I3,", frm.brandcdfm, "B2", "ITEM-WISE")
        check("C1,", frm.spercode, "S1", "PARTY-WISE")
        ' The partial reference REF-A matches C1's REF-A1 but not its return RET-1.
        check("C1,", frm.refcode, "REF-A", "PARTY-WISE")
        check("I2,I3,", frm.pctrcode, "2", "ITEM-WISE")
        check("C1,", frm.projcode, "7", "PARTY-WISE")
        frm.BranchList.SetItemChecked(0, False)
        frm.BranchList.SetItemChecked(1, True)
        ' Checking only branch 2 leaves its one party, C3.
        check("C3,", frm.itemcdfm, "", "PARTY-WISE")
        frm.Close()
    End Sub

    <Fact>
    Public Sub RangePastTheLimitIsResetAndNotRun()
        Dim frm As OESaleAnal = Open()
        ' The set range is 58 days, so a 30-day limit resets the dates to the last 30 days. No
        ' query runs, so DataSource stays Nothing.
        sReportLimitDays = 30
        Dim said As List(Of String) = Modals(Sub() frm.cmdShowReport.PerformClick())
        Assert.StartsWith("Please dont use date beyond", Assert.Single(said))
        Assert.Equal(Today.AddDays(-30), frm.datefm.Value.Date)
        Assert.Equal(Today, frm.dateto.Value.Date)
        Assert.Null(frm.DataGridView1.DataSource)
        frm.Close()
    End Sub

    <Fact>
    Public Sub NoBranchCheckedRunsNoQuery()
        Dim frm As OESaleAnal = Open()
        frm.BranchList.SetItemChecked(0, False)
        Assert.Equal({"Invalid Branch Selection!"}, Modals(Sub() frm.cmdShowReport.PerformClick()))
        Assert.Null(frm.DataGridView1.DataSource)
        frm.Close()
    End Sub
End Class

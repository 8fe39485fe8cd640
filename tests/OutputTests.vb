Imports System.Reflection
Imports Microsoft.VisualBasic.FileIO

Public Class OutputTests
    <Fact>
    Public Sub PrintShowsTheReport()
        Dim frm As OESaleAnal = Open()
        ' Show runs first so the grid has rows; without it, Print only gives a message box, as the
        ' next test shows.
        Report(frm)
        ' Modals closes each modal window and returns its Name. The report window comes back as
        ' ShowHTMLRpt.
        Assert.Equal({"ShowHTMLRpt"}, Modals(Sub() frm.cmdPrnt.PerformClick()))
        ' Mono's WebBrowser reads back "", so the HTML comes from the form itself.
        Dim html As String = GetType(OESaleAnal).GetMethod("ConvertToHtmlFile", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, Nothing)
        Assert.Contains("<h1>TEST COMPANY", html)
        ' The session dates 2026-01-10 and 2026-03-09 from Open appear in the dd/MMM/yyyy format.
        Assert.Contains("For the Period : 10/Jan/2026 - 09/Mar/2026", html)
        For Each header As String In {"Code", "Descrip", "COL_202601", "COL_202602", "COL_202603", "Total"}
            Assert.Contains("'>" & header & "</td>", html)
        Next
        Assert.Contains(">C1</td><td align='left' valign='top' style='border: solid 1px blue;'>Alpha</td>", html)
        ' 16 is January's quantity in the TOTAL row: C1's 15 plus C4's 1.
        Assert.Contains(">TOTAL: </td><td align='right' valign='top' style='border: solid 1px blue;'>16</td>", html)
        frm.Close()
    End Sub

    <Fact>
    Public Sub PrintBeforeShowOpensNoReport()
        Dim frm As OESaleAnal = Open()
        ' Before Show, the grid has no rows, so Print shows this message instead of the report
        ' window.
        Assert.Equal({"Data not exist for selected criteria"}, Modals(Sub() frm.cmdPrnt.PerformClick()))
        frm.Close()
    End Sub

    <Fact>
    Public Sub ExportWritesTheGridAsCsv()
        Dim frm As OESaleAnal = Open()
        frm.showfilter.Text = "ITEM-WISE"
        Report(frm)
        ' The file is named .xls, but its contents are the CSV text from ExportToCsV.
        Dim file As String = Path.Combine(sStartupPath, "OESaleAnal.xls")
        ExportToCsV(frm.DataGridView1, file)
        Dim read As New List(Of String())
        ' With quoted fields enabled, the parser undoes CsvField's quoting. The comma and the
        ' doubled quotes in I2's description come back as one field.
        Using parser As New TextFieldParser(file) With {.Delimiters = {","}, .HasFieldsEnclosedInQuotes = True, .TrimWhiteSpace = False}
            While Not parser.EndOfData
                read.Add(parser.ReadFields())
            End While
        End Using
        Assert.Equal({"Code", "Descrip", "COL_202601", "COL_202602", "COL_202603", "Total"}, read(0))
        Assert.Equal({"I2", "Nut, ""hex""", "5", "0", "0", "5"}, read(2))
        ' The TOTAL row's empty Code is written as "". Item-wise quantities per month are January
        ' I1 10 + I2 5 + I3 1 = 16, February −2 + 4 + 2 = 4, and March 3.
        Assert.Equal({"", "TOTAL: ", "16", "4", "3", "23"}, read(4))
        ' The file holds a header, three items and the TOTAL row.
        Assert.Equal(5, read.Count)
        frm.Close()
    End Sub

    <Fact>
    Public Sub ExportBeforeShowSaysNoData()
        Dim frm As OESaleAnal = Open()
        Assert.Equal({"No Data Exist to Export!"}, Modals(Sub() frm.ExportToExcelToolStripMenuItem.PerformClick()))
        frm.Close()
    End Sub

    <Fact>
    Public Sub AccountLookupListsTheBranchAndReturnsThePick()
        Dim frm As OESaleAnal = Open()
        Dim listed As String = ""
        ' The answer selects the second row and sends Enter, which HelpShow's key handler turns
        ' into a pick.
        Modals(Sub() frm.h_acctcdfm.PerformClick(),
               Sub(f)
                   Dim grid As DataGridView = f.Controls.OfType(Of DataGridView).Single()
                   listed = String.Join(",", grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(0).Value))
                   grid.CurrentCell = grid.Rows(1).Cells(0)
                   SendKeys.Send("{ENTER}")
               End Sub)
        ' Only branch-1 accounts are listed, in code order.
        Assert.Equal("C1,C2,C4,C5", listed)
        Assert.Equal("C2", frm.acctcdfm.Text)
        frm.Close()
    End Sub

    <Fact>
    Public Sub SalesPersonLookupListsEachOnceAndEscKeepsTheText()
        Dim frm As OESaleAnal = Open()
        Dim listed As String = ""
        frm.spercode.Text = "ZZ"
        Modals(Sub() frm.h_spercode.PerformClick(),
               Sub(f)
                   listed = String.Join(",", f.Controls.OfType(Of DataGridView).Single().Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(0).Value))
                   ' A real key press: Mono's SendKeys.Send("{ESC}") brings the test host down.
                   Process.Start("xdotool", "key Escape")
               End Sub)
        ' glmast01 has S1 and S2 on several vouchers, yet each code is listed once.
        Assert.Equal("S1,S2,S3", listed)
        ' HelpShow returns sCurrent on Esc, so "ZZ" stays in the box even though it is not in the
        ' list.
        Assert.Equal("ZZ", frm.spercode.Text)
        frm.Close()
    End Sub
End Class

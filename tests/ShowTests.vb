''' <summary>
''' Covers finer points of Show: a partial reference also limits the TOTAL row, codes that share a
''' description keep separate rows, and Show enables Print again after a lookup. It also checks that
''' a run with no rows clears the footer totals and that a range ending on a month's last day gets
''' no column for the next month.
''' </summary>
Public Class ShowTests
    <Fact>
    Public Sub TotalRowTakesPartOfAReferenceLikeTheGrid()
        Dim frm As OESaleAnal = Open()
        frm.refcode.Text = "REF-B"
        ' REF-B matches REF-B2 in February and REF-B3 in March, but the March sale is cancelled,
        ' so only 4 remains.
        Assert.Equal({"C2|Beta|0|4|0|4", "|TOTAL: |0|4|0|4"}, Lines(Report(frm)))
        frm.Close()
    End Sub

    <Fact>
    Public Sub CodesWithOneDescriptionKeepOneRowEach()
        Dim frm As OESaleAnal = Open()
        frm.spercode.Text = "S2"
        ' S2's vouchers belong to C2, C4 and C5. C4 and C5 share the description Same, yet each
        ' keeps its own row.
        Assert.Equal("C2,C4,C5,", Codes(Report(frm)))
        frm.Close()
    End Sub

    <Fact>
    Public Sub ShowEnablesPrintAfterALookup()
        Dim frm As OESaleAnal = Open()
        Modals(Sub() frm.h_refcode.PerformClick())
        ' Print stays disabled after the lookup closes until Show runs again.
        Assert.False(frm.cmdPrnt.Enabled)
        Report(frm)
        Assert.True(frm.cmdPrnt.Enabled)
        frm.Close()
    End Sub

    <Fact>
    Public Sub ShowWithNoRowsClearsTheFooter()
        Dim frm As OESaleAnal = Open()
        Report(frm)
        Assert.Equal(23, CDbl(frm.tqty.Text))
        frm.itemcdfm.Text = "NONE"
        Report(frm)
        Assert.Equal("", frm.tqty.Text)
        Assert.Equal("", frm.tamount.Text)
        frm.Close()
    End Sub

    <Fact>
    Public Sub WholeMonthsGetNoColumnPastTheirEnd()
        Dim frm As OESaleAnal = Open()
        frm.datefm.Value = #1/1/2026#
        ' A range from 1 Jan to 31 Mar gives exactly three month columns.
        frm.dateto.Value = #3/31/2026#
        Assert.Equal({"Code", "Descrip", "COL_202601", "COL_202602", "COL_202603", "Total"}, Report(frm).Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName))
        frm.Close()
    End Sub
End Class

''' <summary>
''' Checks the state of an OESaleAnal window right after it opens and the way its buttons and keys
''' act. Each test builds its form through Harness.Open, which sets the session for a user and a
''' number of branches, and closes the form at the end. The first test opens the window without
''' showing it, so it can write saved dates before the form loads them. The Enter test runs the form
''' modally and drives it with a timer.
''' </summary>
Public Class FormTests
    <Fact>
    Public Sub OpenShowsSessionBranchesAndSavedDates()
        ' Not shown yet, so the saved-date files written below exist before loading, and they
        ' override the session's 10 Jan to 9 Mar range.
        Dim frm As OESaleAnal = Open(shown:=False)
        File.WriteAllText(sStartupPath & "\parameters\datefm.txt", "2025-11-02")
        File.WriteAllText(sStartupPath & "\parameters\dateto.txt", "2025-12-24")
        frm.Show()
        Assert.Equal("Sales Analysis @ Test Co (U1) Rel. 1.0.0.0", frm.Text)
        Assert.Equal({"1 - Main", "2 - North"}, frm.BranchList.Items.Cast(Of String))
        ' Only index 0 is checked at first, which is branch 1, the session's sBranCode.
        Assert.Equal({0}, frm.BranchList.CheckedIndices.Cast(Of Integer))
        Assert.True(frm.BranchList.Visible)
        Assert.True(frm.cmdPrnt.Visible)
        Assert.Equal(#11/2/2025#, frm.datefm.Value.Date)
        Assert.Equal(#12/24/2025#, frm.dateto.Value.Date)
        frm.Close()
    End Sub

    <Fact>
    Public Sub PrintNeedsRightsAndOneBranchHidesTheList()
        ' U2's access string differs from U1's only in its fourth character, and Open with one
        ' branch loads just branch 1.
        Dim frm As OESaleAnal = Open("U2", 1)
        Assert.False(frm.cmdPrnt.Visible)
        Assert.False(frm.BranchList.Visible)
        Assert.False(frm.BranAll.Visible)
        ' The single branch is still checked while its list is hidden.
        Assert.Equal({0}, frm.BranchList.CheckedIndices.Cast(Of Integer))
        frm.Close()
        ' U3 has no userrights row, so it gets no rights at all.
        frm = Open("U3")
        Assert.False(frm.cmdPrnt.Visible)
        frm.Close()
    End Sub

    <Fact>
    Public Sub SelectAllThenDefault()
        Dim frm As OESaleAnal = Open()
        frm.BranAll.PerformClick()
        Assert.Equal({0, 1}, frm.BranchList.CheckedIndices.Cast(Of Integer))
        frm.BranDefault.PerformClick()
        Assert.Equal({0}, frm.BranchList.CheckedIndices.Cast(Of Integer))
        frm.Close()
    End Sub

    <Fact>
    Public Sub EnterMovesToNextField()
        ' The form runs in a modal loop here, as Mono hands keys to ProcessCmdKey only in a loop.
        Dim frm As OESaleAnal = Open(shown:=False)
        Dim landed As Control = Nothing
        Dim ticks As Integer = 0
        Dim t As New Timer With {.Interval = 300}
        ' The ticks come 300 ms apart. Tick 2 focuses itemcdfm, tick 3 sends Enter, and tick 5
        ' records where focus landed and closes the form, which ends ShowDialog.
        AddHandler t.Tick, Sub()
                               ticks += 1
                               If ticks = 2 Then
                                   frm.itemcdfm.Focus()
                               ElseIf ticks = 3 Then
                                   SendKeys.Send("{ENTER}")
                               ElseIf ticks = 5 Then
                                   landed = frm.ActiveControl
                                   frm.Close()
                               End If
                           End Sub
        t.Start()
        frm.ShowDialog()
        t.Stop()
        ' datefm is the control that follows itemcdfm when Enter moves focus.
        Assert.Same(frm.datefm, landed)
    End Sub

    <Fact>
    Public Sub CloseAndBothExitsCloseTheForm()
        ' A fresh form is opened for each of the three items. A form shown with Show is disposed
        ' when it closes, so IsDisposed proves the close.
        Dim picks As Func(Of OESaleAnal, ToolStripItem)() = {Function(f) f.cmdExt, Function(f) f.ExitToolStripMenuItem2, Function(f) f.ExitToolStripMenuItem}
        For Each pick As Func(Of OESaleAnal, ToolStripItem) In picks
            Dim frm As OESaleAnal = Open()
            pick(frm).PerformClick()
            Assert.True(frm.IsDisposed)
        Next
    End Sub
End Class

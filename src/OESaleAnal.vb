' Builds a month-by-month sales analysis. The form reads the filter boxes and runs a query over
' sales transactions, then pivots the result into one grid row per party or per item, with one
' column per month and a trailing TOTAL row. It also fills a line chart and two sum boxes, and can
' render the grid as HTML for printing or write it to a file. Load sets the title, the access
' flags, the saved date range and the branch list. Show (cmdShowReport_Click) must run before
' Print or Export have rows to work on. Show keeps its detail result in dtTable and writes the
' date range to files that the next Load reads back.
Imports System.IO
Imports System.Text
Public Class OESaleAnal
    Dim misErrors As VariantType
    ''' <summary>
    ''' SQL text built by Show: first for the detail query, then rebuilt from empty for the
    ''' per-month total query.
    ''' </summary>
    Dim mQuery As String
    Dim AlowAdd As Boolean
    Dim AlowEdt As Boolean
    Dim AlowDel As Boolean
    Dim AlowPrnt As Boolean
    ''' <summary>
    ''' Result of Show's detail query, one row per code and month. The pivot, the chart and the sum
    ''' boxes all read it, so it must be loaded before any of them.
    ''' </summary>
    Dim dtTable As DataTable
    Dim AlowExport As Boolean
    Dim AlowEmail As Boolean
    ''' <summary>
    ''' Turns Enter into Tab for text boxes, combo boxes and date pickers, so Enter moves focus
    ''' through the filter fields; every other key, and Enter on other controls, goes to the base
    ''' handler.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        ' The key comes from WParam, which holds the virtual key without modifier flags, so
        ' Shift+Enter or Ctrl+Enter in these controls also moves focus.
        Dim keyCode As Keys = CType(msg.WParam.ToInt32(), Keys)
        Select Case keyCode
            Case Windows.Forms.Keys.Enter
                ' Compares the exact runtime type name, so a control derived from TextBox with
                ' another type name does not get the Tab behaviour.
                Dim ctlName As String = Me.ActiveControl.GetType().Name.Trim().ToUpper()
                If (ctlName = "TextBox".ToUpper) Then
                    SendKeys.Send("{tab}")
                    Return True
                ElseIf (ctlName = "ComboBox".ToUpper()) Then
                    SendKeys.Send("{tab}")
                    Return True
                ElseIf (ctlName = "DateTimePicker".ToUpper()) Then
                    SendKeys.Send("{tab}")
                    Return True
                Else
                    Return MyBase.ProcessCmdKey(msg, keyData)
                End If
            Case Else
                Return MyBase.ProcessCmdKey(msg, keyData)
        End Select
    End Function
    ''' <summary>
    ''' Prepares the form before first display: caption with version, access flags, the last used
    ''' date range, the branch list, and the default grouping and value choices.
    ''' </summary>
    Private Sub OESaleAnal_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim mversion As String = ""
        Dim mdllname As String
        mdllname = Me.GetType().Assembly.GetName().Name
        mdllname = mdllname + ".dll"
        ' The version is read from the DLL named after this assembly in sComponentPath; if that
        ' file is absent, mversion stays empty and the caption ends with "Rel. ".
        If File.Exists(sComponentPath & "\" & mdllname) Then
            Dim versionInfo As FileVersionInfo = FileVersionInfo.GetVersionInfo(sComponentPath & "\" & mdllname)
            mversion = versionInfo.FileVersion.ToString()
        End If
        Me.Text = sMenudesc & " @ " & sCompName + " (" & sUserId & ")" + " Rel. " & mversion
        Me.Tag = sFormpara
        enbedsecurity(Me)

        ' Each flag comes from one character of sAccess. For "1101011", positions 1, 2, 4, 6 and 7
        ' give True and position 3 gives False. Mid returns an empty string past the end, so a
        ' shorter string gives False for the missing positions. Position 5 is not read here.
        AlowAdd = IIf(Mid(sAccess, 1, 1) = "1", True, False)
        AlowEdt = IIf(Mid(sAccess, 2, 1) = "1", True, False)
        AlowDel = IIf(Mid(sAccess, 3, 1) = "1", True, False)
        AlowPrnt = IIf(Mid(sAccess, 4, 1) = "1", True, False)
        AlowExport = IIf(Mid(sAccess, 6, 1) = "1", True, False)
        AlowEmail = IIf(Mid(sAccess, 7, 1) = "1", True, False)

        ' Print is shown only with the print right but always starts enabled; some lookups disable
        ' it later.
        cmdPrnt.Visible = AlowPrnt
        cmdPrnt.Enabled = True

        ' Read errors are ignored, so a missing or unreadable file leaves mdatefm or mdateto as it
        ' was before Load.
        On Error Resume Next
        If File.Exists(sStartupPath & "\parameters\datefm.txt") Then
            mdatefm = File.ReadAllText(sStartupPath & "\parameters\datefm.txt")
        End If
        If File.Exists(sStartupPath & "\parameters\dateto.txt") Then
            mdateto = File.ReadAllText(sStartupPath & "\parameters\dateto.txt")
        End If
        On Error GoTo 0

        ' The pickers show whatever mdatefm and mdateto hold after the reads; Show writes these
        ' files, so the next Load restores the last range used.
        datefm.Value = mdatefm
        dateto.Value = mdateto

        Dim dtb As DataTable
        Dim i As Integer

        '' Branches Filters
        BranchList.Enabled = True
        BranchList.Items.Clear()
        dtb = dtbranches
        ' Each item text is "brancode - brandesc", and the item whose code equals sBranCode starts
        ' checked. Show later takes the first character of each checked item's text as the branch
        ' code.
        For i = 0 To dtb.Rows.Count - 1
            BranchList.Items.Add(dtb.Rows(i).Item("brancode") & " - " & dtb.Rows(i).Item("brandesc"))
            If dtb.Rows(i).Item("brancode") = sBranCode Then
                BranchList.SetItemCheckState(i, CheckState.Checked)
            End If
        Next i

        ' With one branch the list is hidden but still filled and checked, so Show still finds a
        ' branch selection.
        BranchList.Visible = IIf(snoofbranches > 1, True, False)
        BranAll.Visible = IIf(snoofbranches > 1, True, False)
        BranDefault.Visible = IIf(snoofbranches > 1, True, False)

        ' The defaults are party-wise rows holding quantities; Show tests these exact texts to
        ' choose the grouping and the value.
        showfilter.Text = "PARTY-WISE"
        valuefilter.Text = "QUANTITY"

    End Sub

    ''' <summary>
    ''' The lookup's return value replaces the item code text, which Show then matches exactly.
    ''' </summary>
    Private Sub h_itemcdfm_Click(ByVal sender As Object, ByVal e As EventArgs) Handles h_itemcdfm.Click
        itemcdfm.Text = HelpModule.HelpShow("itemcode", Me.Name, itemcdfm.Text, "itemcode", sBranCode, "")
        itemcdfm.Focus()
    End Sub

    Private Sub itemcdfm_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles itemcdfm.KeyDown
        ' F2 in the box opens the same lookup as the button beside it.
        If e.KeyCode = Keys.F2 Then
            itemcdfm.Text = HelpModule.HelpShow("itemcode", Me.Name, itemcdfm.Text, "itemcode", sBranCode, "")
            itemcdfm.Focus()
        End If
    End Sub

    Private Sub h_brandcdfm_Click(ByVal sender As Object, ByVal e As EventArgs) Handles h_brandcdfm.Click
        brandcdfm.Text = HelpModule.HelpShow("itembrand", Me.Name, brandcdfm.Text, "brandcode", sBranCode, "")
        brandcdfm.Focus()
    End Sub

    Private Sub brandcdfm_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles brandcdfm.KeyDown
        If e.KeyCode = Keys.F2 Then
            brandcdfm.Text = HelpModule.HelpShow("itembrand", Me.Name, brandcdfm.Text, "brandcode", sBranCode, "")
            brandcdfm.Focus()
        End If
    End Sub

    Private Sub h_acctcdfm_Click(ByVal sender As Object, ByVal e As EventArgs) Handles h_acctcdfm.Click
        ' Opening these lookups disables Print. Show enables it again.
        cmdPrnt.Enabled = False
        acctcdfm.Text = HelpModule.HelpShow("acctcode", Me.Name, acctcdfm.Text, "acctcode", sBranCode, "")
        acctcdfm.Focus()
    End Sub

    Private Sub acctcdfm_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles acctcdfm.KeyDown
        If e.KeyCode = Keys.F2 Then
            acctcdfm.Text = HelpModule.HelpShow("acctcode", Me.Name, acctcdfm.Text, "acctcode", sBranCode, "")
            acctcdfm.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Runs the report. It saves the dates, enforces the report day limit, collects branches,
    ''' queries and pivots the detail rows, appends a TOTAL row from a second query grouped by
    ''' month, then binds the grid, fills the sum boxes and draws the chart.
    ''' </summary>
    Private Sub cmdShowReport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdShowReport.Click

        ' The chosen range is written to the parameter files before any check, so it is saved even
        ' when the day limit rejects it.
        mdatefm = datefm.Value
        mdateto = dateto.Value

        On Error Resume Next
        File.WriteAllText(sStartupPath & "\parameters\datefm.txt", Format(mdatefm, sDtQuery))
        File.WriteAllText(sStartupPath & "\parameters\dateto.txt", Format(mdateto, sDtQuery))
        On Error GoTo 0

        ' A limit of 0 turns the check off. The day count includes today: with a limit of 90 and a
        ' start 200 days back, idiffdays is 201, so the range is reset and nothing is queried.
        If sReportLimitDays <> 0 Then
            Dim idiffdays As Integer = 0
            idiffdays = DateDiff(DateInterval.Day, mdatefm, Now)
            idiffdays = idiffdays + 1
            If idiffdays > sReportLimitDays Then
                ' The new range starts limit days before now and runs 30 days on. It is put back
                ' into the pickers, so the user must press Show again.
                mdatefm = Now.AddDays(sReportLimitDays * -1)
                mdateto = mdatefm.AddDays(30)
                MsgBox("Please dont use date beyond { " & Format(mdatefm, sDTDefaultFMT) & " } ")
                datefm.Value = mdatefm
                dateto.Value = mdateto
                Exit Sub
            End If
        End If

        Dim dtColl As DataTable

        ' Builds a comma list from the first character of each checked item. Checked "1 - ..." and
        ' "3 - ..." give "1,3", which goes unquoted into the IN clause.
        sbranlist = ""
        For Each LI As Object In BranchList.CheckedItems
            If Len(Trim(sbranlist)) <> 0 Then sbranlist = sbranlist & ","
            sbranlist = sbranlist & Microsoft.VisualBasic.Left(UCase(LI.ToString), 1)
        Next

        ' With no branch checked, the query is not run and the grid keeps its previous contents.
        If Not Len(Trim(sbranlist)) > 0 Then
            MsgBox("Invalid Branch Selection!")
            Exit Sub
        End If

        misErrors = Nothing
        If misErrors > 0 Then Exit Sub

        Cursor = Cursors.WaitCursor

        mQuery = ""
        ' The grouping choice decides whether Code and Descrip come from the party account or from
        ' the item; the same choice sets the GROUP BY below.
        If UCase(Trim(showfilter.Text)) = "PARTY-WISE" Then
            mQuery += "select dt.corrcode as Code,dt.corrdesc as Descrip,dt.yearmon,"
        Else
            mQuery += "select dt.itemcode as Code,dt.itemdesc as Descrip,dt.yearmon,"
        End If

        mQuery += "sum(dt.qty) as qty,sum(dt.netamnt) as netamnt "
        mQuery += "from ("
        ' The inner select flips signs with drcrsign. For qty 5, a drcrsign of -1 gives 5 and a
        ' drcrsign of 1 gives -5, so lines with opposite signs cancel in the sums.
        mQuery += "select b.BranCode,b.VochType,b.Vochno,b.VochDate,format(b.vochdate,'yyyyMM') as YearMon,a.corrcode,d.acctdesc as corrdesc,a.reference,"
        mQuery += "b.TranNo,b.ItemCode,c.ItemDesc,c.BrandDesc,c.CateDesc,"
        mQuery += "abs(b.qty)*b.drcrsign*-1 as Qty,b.Rate,abs(b.amount)*b.drcrsign*-1 as Amount,"
        mQuery += "b.DiscPct,abs(isnull(b.discamnt,0))*b.drcrsign*-1 as DiscAmnt,"
        mQuery += "b.StaxPct,abs(isnull(b.staxamnt,0))*b.drcrsign*-1 as StaxAmnt,"
        mQuery += "abs(isnull(b.NetAmnt,0))*b.drcrsign*-1 as NetAmnt,b.PctrCode,b.PctrDesc "
        ' sYearTag is appended to three table names, so the same query runs against whichever
        ' table set that tag selects. All joins are left joins, so a line without a matching
        ' header or account keeps null corrcode and acctdesc.
        mQuery += "from (((ictran" & sYearTag & " b "
        mQuery += "left join glmast" & sYearTag & " a on a.brancode=b.brancode and a.vochtype=b.vochtype and a.vochno=b.vochno) "
        mQuery += "left join icitems c on c.itemcode=b.itemcode) "
        mQuery += "left join glaccts" & sYearTag & " d on d.brancode=a.brancode and d.acctcode=a.corrcode) "
        ' Rows with iscancel null, zero or negative are kept; any positive value excludes the row.
        mQuery += "where (b.iscancel is null or b.iscancel<=0) "
        ' BETWEEN is inclusive at both ends; the dates are formatted with sDtQuery, the same
        ' format used for the parameter files.
        mQuery += "and b.vochdate between '" & Format(mdatefm, sDtQuery) & "' and '" & Format(mdateto, sDtQuery) & "' "
        mQuery += "and b.vochtype in('CSL','CSR','SLS','SRT') "
        If Len(Trim(sbranlist)) > 0 Then
            mQuery += "and b.brancode in(" & sbranlist & ") "
        End If
        ' Both BETWEEN bounds use the same text, so this works as an exact item code match. Quotes
        ' are doubled so the value stays inside its SQL literal.
        If Not Len(Trim(itemcdfm.Text)) = 0 And Not Len(Trim(itemcdfm.Text)) = 0 Then
            mQuery += "and b.itemcode between '" & Replace(itemcdfm.Text, "'", "''") & "' and '" & Replace(itemcdfm.Text, "'", "''") & "' "
        End If
        If Not Len(Trim(acctcdfm.Text)) = 0 And Not Len(Trim(acctcdfm.Text)) = 0 Then
            mQuery += "and a.corrcode between '" & Replace(acctcdfm.Text, "'", "''") & "' and '" & Replace(acctcdfm.Text, "'", "''") & "' "
        End If
        If Not Len(Trim(brandcdfm.Text)) = 0 And Not Len(Trim(brandcdfm.Text)) = 0 Then
            mQuery += "and c.brandcode between '" & Replace(brandcdfm.Text, "'", "''") & "' and '" & Replace(brandcdfm.Text, "'", "''") & "' "
        End If
        ' The salesperson filter is an exact match against the voucher header.
        If Len(Trim(spercode.Text)) <> 0 Then
            mQuery += "and a.spercode='" & Replace(Trim(spercode.Text), "'", "''") & "' "
        End If
        If Len(Trim(refcode.Text)) <> 0 Then
            ' The reference filter matches anywhere in the text: "AB" matches "XABY".
            mQuery += "and a.reference like '%" & Replace(Trim(refcode.Text), "'", "''") & "%' "
        End If
        If Len(Trim(pctrcode.Text)) <> 0 Then
            ' The profit centre is passed through Val, so "12x" becomes 12 and non-numeric text
            ' becomes 0. Because of isnull(...,0), a 0 matches rows whose pctrcode is null.
            mQuery += "and (isnull(b.pctrcode,0) in (" & Val(pctrcode.Text) & ")) "
        End If
        If Len(Trim(projcode.Text)) <> 0 Then
            mQuery += "and (isnull(a.projcode,0) in (" & Val(projcode.Text) & ")) "
        End If
        mQuery += ") dt "
        If UCase(Trim(showfilter.Text)) = "PARTY-WISE" Then
            mQuery += "group by dt.corrcode,dt.corrdesc,dt.yearmon "
        Else
            mQuery += "group by dt.itemcode,dt.itemdesc,dt.yearmon "
        End If
        ' The pivot loop starts a new grid row whenever Code changes. All rows of one code must
        ' therefore arrive together, ordered by description, then code, then month.
        mQuery += "order by 2,1,3 "
        ' The result has Code, Descrip, yearmon ("yyyyMM"), qty and netamnt, one row per code and
        ' month.
        dtTable = getdataseq(dsnCompType, dsnCompStr, mQuery)

        Cursor = Cursors.Default

        Dim dtMain As DataTable
        dtMain = New DataTable

        dtMain.Columns.Add("Code", GetType(String))
        dtMain.Columns.Add("Descrip", GetType(String))

        Dim tmpdate As Date
        Dim mqty As Double
        Dim mamnt As Double
        Dim mtotal As Double = 0

        ' The "." starting value makes the first code that is not null open a new grid row.
        Dim mcode As String = "."
        Dim mdesc As String = ""
        Dim mcolname As String = ""

        Dim itmp As Integer
        Dim nCtr As Integer

        Dim mcollist As String = ""
        ' Month columns run from datefm's month forward. The loop adds each month before dateto's
        ' month, and the column after the loop is dateto's month. Example: 1 Jul to 30 Sep adds Jul
        ' and Aug in the loop, then Sep. Every yearmon the query can return must have a column here,
        ' or the cell assignment below throws.
        tmpdate = mdatefm
        While DateDiff(DateInterval.Month, tmpdate, mdateto) > 0
            mcollist = "COL_" & Format(tmpdate, "yyyyMM")
            dtMain.Columns.Add(mcollist, GetType(Double))
            tmpdate = tmpdate.AddMonths(1)
        End While
        mcollist = "COL_" & Format(tmpdate, "yyyyMM")
        dtMain.Columns.Add(mcollist, GetType(Double))
        dtMain.Columns.Add("Total", GetType(Double))
        dtMain.AcceptChanges()

        mcode = "."
        mdesc = ""
        mtotal = 0
        mcolname = ""
        mqty = 0
        mamnt = 0
        nCtr = 0

        For itmp = 0 To dtTable.Rows.Count - 1
            ' Rows with a null Code are skipped. Party-wise, this happens for lines whose voucher
            ' header or account the left joins did not find.
            If IsDBNull(dtTable.Rows(itmp).Item("code")) Then
                GoTo nextrow
            End If
            ' A change of Code (compared after Trim) starts a new grid row and resets the running
            ' total. This relies on the ORDER BY above keeping one code's rows together.
            If mcode <> Trim(dtTable.Rows(itmp).Item("code")) Then
                mcode = Trim(dtTable.Rows(itmp).Item("code"))
                mdesc = Trim(dtTable.Rows(itmp).Item("Descrip").ToString)
                mtotal = 0
                dtMain.Rows.Add()
                dtMain.Rows(dtMain.Rows.Count - 1).Item("code") = mcode
                dtMain.Rows(dtMain.Rows.Count - 1).Item("Descrip") = mdesc
                dtMain.Rows(dtMain.Rows.Count - 1).Item("total") = mtotal
                nCtr = 0
                ' Columns 0 and 1 are Code and Descrip, and the last column is Total, so this
                ' zeroes just the month columns; months without sales show 0 instead of blank.
                For nCtr = 2 To dtMain.Columns.Count - 2
                    dtMain.Rows(dtMain.Rows.Count - 1).Item(nCtr) = 0
                Next nCtr
            End If
            ' Val turns the database values into Double. A null qty or netamnt is not wrapped in
            ' isnull in the outer sum, so that case depends on Val's handling of DBNull.
            mqty = Val(dtTable.Rows(itmp).Item("qty"))
            mamnt = Val(dtTable.Rows(itmp).Item("netamnt"))
            mcolname = "COL_" & Trim(dtTable.Rows(itmp).Item("yearmon"))
            ' This is an exact, case-sensitive test on the text; any other value shows net
            ' amounts.
            If valuefilter.Text = "QUANTITY" Then
                ' Month cells keep the raw value, while Total adds rounded values. Amounts 1.004
                ' and 1.004 give cells of 1.004 each but a Total of 2.00.
                mtotal = mtotal + Math.Round(mqty, 3)
                mtotal = Math.Round(mtotal, 3)
                dtMain.Rows(dtMain.Rows.Count - 1).Item(mcolname) = mqty
                dtMain.Rows(dtMain.Rows.Count - 1).Item("total") = mtotal
            Else
                mtotal = mtotal + Math.Round(mamnt, 2)
                mtotal = Math.Round(mtotal, 2)
                dtMain.Rows(dtMain.Rows.Count - 1).Item(mcolname) = mamnt
                dtMain.Rows(dtMain.Rows.Count - 1).Item("total") = mtotal
            End If
nextrow:
        Next itmp
        dtMain.AcceptChanges()

        ' Repeats the same filters but groups only by month, to produce the TOTAL row. Because it
        ' has no Code, rows that the pivot skipped for a null Code still count here.
        mQuery = ""
        mQuery += "select dt.yearmon,"
        mQuery += "sum(dt.qty) as qty,sum(dt.netamnt) as netamnt "
        mQuery += "from ("
        mQuery += "select b.BranCode,b.VochType,b.Vochno,b.VochDate,format(b.vochdate,'yyyyMM') as YearMon,a.corrcode,d.acctdesc as corrdesc,a.reference,"
        mQuery += "b.TranNo,b.ItemCode,c.ItemDesc,c.BrandDesc,c.CateDesc,"
        mQuery += "abs(b.qty)*b.drcrsign*-1 as Qty,b.Rate,abs(b.amount)*b.drcrsign*-1 as Amount,"
        mQuery += "b.DiscPct,abs(isnull(b.discamnt,0))*b.drcrsign*-1 as DiscAmnt,"
        mQuery += "b.StaxPct,abs(isnull(b.staxamnt,0))*b.drcrsign*-1 as StaxAmnt,"
        mQuery += "abs(isnull(b.NetAmnt,0))*b.drcrsign*-1 as NetAmnt,b.PctrCode,b.PctrDesc "
        mQuery += "from (((ictran" & sYearTag & " b "
        mQuery += "left join glmast" & sYearTag & " a on a.brancode=b.brancode and a.vochtype=b.vochtype and a.vochno=b.vochno) "
        mQuery += "left join icitems c on c.itemcode=b.itemcode) "
        mQuery += "left join glaccts" & sYearTag & " d on d.brancode=a.brancode and d.acctcode=a.corrcode) "
        mQuery += "where (b.iscancel is null or b.iscancel<=0) "
        mQuery += "and b.vochdate between '" & Format(mdatefm, sDtQuery) & "' and '" & Format(mdateto, sDtQuery) & "' "
        mQuery += "and b.vochtype in('CSL','CSR','SLS','SRT') "
        If Len(Trim(sbranlist)) > 0 Then
            mQuery += "and b.brancode in(" & sbranlist & ") "
        End If
        If Not Len(Trim(itemcdfm.Text)) = 0 And Not Len(Trim(itemcdfm.Text)) = 0 Then
            mQuery += "and b.itemcode between '" & Replace(itemcdfm.Text, "'", "''") & "' and '" & Replace(itemcdfm.Text, "'", "''") & "' "
        End If
        If Not Len(Trim(acctcdfm.Text)) = 0 And Not Len(Trim(acctcdfm.Text)) = 0 Then
            mQuery += "and a.corrcode between '" & Replace(acctcdfm.Text, "'", "''") & "' and '" & Replace(acctcdfm.Text, "'", "''") & "' "
        End If
        If Not Len(Trim(brandcdfm.Text)) = 0 And Not Len(Trim(brandcdfm.Text)) = 0 Then
            mQuery += "and c.brandcode between '" & Replace(brandcdfm.Text, "'", "''") & "' and '" & Replace(brandcdfm.Text, "'", "''") & "' "
        End If
        If Len(Trim(spercode.Text)) <> 0 Then
            mQuery += "and a.spercode='" & Replace(Trim(spercode.Text), "'", "''") & "' "
        End If
        If Len(Trim(refcode.Text)) <> 0 Then
            mQuery += "and a.reference like '%" & Replace(Trim(refcode.Text), "'", "''") & "%' "
        End If
        If Len(Trim(pctrcode.Text)) <> 0 Then
            mQuery += "and (isnull(b.pctrcode,0) in (" & Val(pctrcode.Text) & ")) "
        End If
        If Len(Trim(projcode.Text)) <> 0 Then
            mQuery += "and (isnull(a.projcode,0) in (" & Val(projcode.Text) & ")) "
        End If
        mQuery += ") dt "
        mQuery += "group by dt.yearmon "
        mQuery += "order by 1 "

        ' dtColl has one row per yearmon, and each row's yearmon names its target column, as in
        ' the pivot above.
        dtColl = getdataseq(dsnCompType, dsnCompStr, mQuery)

        mtotal = 0
        mcode = ""
        ' The TOTAL row has an empty Code and the label "TOTAL: " in Descrip; it is added after
        ' all code rows, so it shows last.
        mdesc = "TOTAL: "
        mcolname = ""
        mqty = 0
        mamnt = 0

        dtMain.Rows.Add()
        dtMain.Rows(dtMain.Rows.Count - 1).Item("code") = mcode
        dtMain.Rows(dtMain.Rows.Count - 1).Item("Descrip") = mdesc
        dtMain.Rows(dtMain.Rows.Count - 1).Item("total") = mtotal
        nCtr = 0
        ' Months missing from dtColl keep the 0 set here.
        For nCtr = 2 To dtMain.Columns.Count - 2
            dtMain.Rows(dtMain.Rows.Count - 1).Item(nCtr) = 0
        Next nCtr

        For itmp = 0 To dtColl.Rows.Count - 1
            mqty = Val(dtColl.Rows(itmp).Item("qty"))
            mamnt = Val(dtColl.Rows(itmp).Item("netamnt"))
            mcolname = "COL_" & Trim(dtColl.Rows(itmp).Item("yearmon"))
            If valuefilter.Text = "QUANTITY" Then
                mtotal = mtotal + Math.Round(mqty, 3)
                mtotal = Math.Round(mtotal, 3)
                dtMain.Rows(dtMain.Rows.Count - 1).Item(mcolname) = mqty
                dtMain.Rows(dtMain.Rows.Count - 1).Item("total") = mtotal
            Else
                mtotal = mtotal + Math.Round(mamnt, 2)
                mtotal = Math.Round(mtotal, 2)
                dtMain.Rows(dtMain.Rows.Count - 1).Item(mcolname) = mamnt
                dtMain.Rows(dtMain.Rows.Count - 1).Item("total") = mtotal
            End If
        Next itmp

        dtMain.AcceptChanges()

        ' Binding replaces the previous result. Columns keep their DataTable names, so the month
        ' headers read like "COL_202407".
        DataGridView1.DataSource = dtMain
        With DataGridView1
            .ReadOnly = True
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToResizeColumns = True
            .ColumnHeadersVisible = True
            .SelectionMode = DataGridViewSelectionMode.CellSelect
            .MultiSelect = True
        End With


        ' Columns 0 and 1 are Code and Descrip; every later column is numeric and is
        ' right-aligned.
        DataGridView1.Columns(0).Width = 80
        DataGridView1.Columns(1).Width = 200
        For nCtr = 2 To DataGridView1.Columns.Count - 1
            DataGridView1.Columns(nCtr).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Next nCtr

        Cursor = Cursors.Default

        ' Print is enabled again because the grid now holds current data.
        cmdPrnt.Enabled = True

        On Error Resume Next
        ' Both sums are shown whatever valuefilter says. With no rows Compute returns DBNull, and
        ' the assignment error is ignored, leaving them blank.
        tqty.Text = ""
        tamount.Text = ""
        ' Both boxes read dtTable, so they include only the detail rows, not the TOTAL row.
        tqty.Text = dtTable.Compute("sum(qty)", "")
        tamount.Text = dtTable.Compute("sum(netamnt)", "")
        On Error GoTo 0

        ' Each detail row adds one point, with Descrip as X. A code sold in several months
        ' therefore gives several points with the same label, in query order.
        Chart1.Series(0).Points.Clear()
        For nCtr = 0 To dtTable.Rows.Count - 1
            If valuefilter.Text = "QUANTITY" Then
                Chart1.Series(0).Points.AddXY(dtTable.Rows(nCtr).Item("Descrip").ToString, dtTable.Rows(nCtr).Item("qty").ToString)
            Else
                Chart1.Series(0).Points.AddXY(dtTable.Rows(nCtr).Item("Descrip").ToString, dtTable.Rows(nCtr).Item("netamnt").ToString)
            End If
        Next nCtr

        Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
        Chart1.Show()

        Cursor = Cursors.Default

    End Sub

    Private Sub cmdPrvw_Click(ByVal sender As Object, ByVal e As EventArgs)
        RefrPrnt(1)
    End Sub

    Private Sub cmdPrnt_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPrnt.Click
        RefrPrnt(2)
    End Sub

    ''' <summary>
    ''' Both destination values 1 and 2 lead to the same HTML preview dialog. It builds the page
    ''' from the grid, so it shows exactly what Show last bound.
    ''' </summary>
    Private Sub RefrPrnt(ByVal destout As Integer)
        misErrors = Nothing
        If misErrors > 0 Then Exit Sub

        ' Before any Show the grid has no rows, and adding rows by hand is off, so the count is 0
        ' until a report runs.
        If DataGridView1.Rows.Count <= 0 Then
            Cursor = Cursors.Default
            MsgBox("Data not exist for selected criteria")
            Exit Sub
        End If
        If destout = 1 Or destout = 2 Then
            Dim strContents As String = ""
            Cursor = Cursors.Default

            strContents = ConvertToHtmlFile()

            Cursor = Cursors.Default
            ' ShowDialog blocks until the preview closes, after which the form is disposed.
            Dim ofrm As New ShowHTMLRpt
            With ofrm
                .WebBrowser1.DocumentText = strContents
                .ShowDialog()
                .Dispose()
            End With
        End If

    End Sub

    Private Sub OESaleAnal_Disposed(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Disposed
        Cursor = Cursors.Default
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdExt.Click
        Me.Close()
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)

    End Sub

    ''' <summary>
    ''' Refuses to export an empty grid. Otherwise it asks for a target path, offering the form's
    ''' name with ".xls", and hands the grid to ExportToCsV.
    ''' </summary>
    Private Sub ExportToExcelToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExportToExcelToolStripMenuItem.Click
        If DataGridView1.Rows.Count <= 0 Then
            MsgBox("No Data Exist to Export!")
            Exit Sub
        End If
        Dim sfd = New System.Windows.Forms.SaveFileDialog()
        sfd.Filter = "Excel Documents (*.xls)|*.xls"
        sfd.FileName = Trim(Me.Name) & ".xls"
        If sfd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ExportToCsV(DataGridView1, sfd.FileName)
        End If
    End Sub

    Private Sub ExitToolStripMenuItem2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExitToolStripMenuItem2.Click
        Me.Close()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Checks every branch. The next Show then uses all of them.
    ''' </summary>
    Private Sub BranAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BranAll.Click
        Dim i As Integer
        BranchList.ClearSelected()
        For i = 0 To BranchList.Items.Count - 1
            BranchList.SetItemCheckState(i, CheckState.Checked)
        Next i
    End Sub

    ''' <summary>
    ''' Checks only branches whose first character, read with Val, equals sBranCode, and unchecks
    ''' the rest: with sBranCode 2, "2 - ..." stays checked.
    ''' </summary>
    Private Sub BranDefault_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BranDefault.Click
        Dim i As Integer
        BranchList.ClearSelected()
        For i = 0 To BranchList.Items.Count - 1
            BranchList.SelectedItem = i
            If Val(Microsoft.VisualBasic.Left(UCase(BranchList.Items(i).ToString), 1)) = sBranCode Then
                BranchList.SetItemCheckState(i, CheckState.Checked)
            Else
                BranchList.SetItemCheckState(i, CheckState.Unchecked)
            End If
        Next i
    End Sub

    Private Sub DataGridView1_CellContentClick_1(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)

    End Sub

    ''' <summary>
    ''' Same steps as the Export menu item: refuse when empty, ask for a path, then call
    ''' ExportToCsV.
    ''' </summary>
    Private Sub cmdXLS_Click(ByVal sender As Object, ByVal e As EventArgs)
        If DataGridView1.Rows.Count <= 0 Then
            MsgBox("No Data Exist to Export!")
            Exit Sub
        End If
        Dim sfd = New System.Windows.Forms.SaveFileDialog()
        sfd.Filter = "Excel Documents (*.xls)|*.xls"
        sfd.FileName = Trim(Me.Name) & ".xls"
        If sfd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ExportToCsV(DataGridView1, sfd.FileName)
        End If
    End Sub

    ''' <summary>
    ''' Renders the bound grid as a bordered HTML table under a heading block, and returns the
    ''' markup as one string for the preview browser.
    ''' </summary>
    Private Function ConvertToHtmlFile() As String
        Dim strContents As String = ""
        Dim mystrbuild As StringBuilder = New StringBuilder
        Dim nCtr As Integer
        Dim mctr As Integer

        mystrbuild.Append("<html xmlns='http://www.w3.org/1999/xhtml'>")

        mystrbuild.Append("<head>")

        mystrbuild.Append("<title>")
        mystrbuild.Append("</title>")

        mystrbuild.Append("<style>")
        mystrbuild.Append("p.ex1 {")
        mystrbuild.Append("padding-bottom: 25px;")
        mystrbuild.Append("}")
        mystrbuild.Append("</style>")

        mystrbuild.Append("</head>")

        mystrbuild.Append("<body>")

        mystrbuild.Append("<br />")

        mystrbuild.Append("<center><h1>" & scompnameprint & "</center></h1>")
        mystrbuild.Append("<center><h3>Sales Analysis</center></h3>")
        ' The period is taken from the pickers as they are now, formatted with sDTDefaultFMT.
        mystrbuild.Append("<center><h3>For the Period : " & Format(datefm.Value, sDTDefaultFMT) & " - " & Format(dateto.Value, sDTDefaultFMT) & "</center></h3>")

        mystrbuild.Append("<br />")

        mystrbuild.Append("<p class='ex1'>")

        mystrbuild.Append("<table width='100%' align='center' border='1px' cellpadding='5' cellspacing='0' ")
        mystrbuild.Append("style='border: solid 1px blue; font-size: x-small;'>")

        'table header
        mystrbuild.Append("<tr align='center' valign='top'>")
        ' Only visible columns get a header cell, and the body loop tests the same flag, so the
        ' cells stay aligned under their headers.
        For mctr = 0 To DataGridView1.Columns.Count - 1
            If DataGridView1.Columns(mctr).Visible = True Then
                mystrbuild.Append("<td align='center' valign='top' style='border: solid 1px blue;'>")
                mystrbuild.Append(DataGridView1.Columns(mctr).HeaderText)
                mystrbuild.Append("</td>")
            End If
        Next
        mystrbuild.Append("</tr>")
        'table header

        For nCtr = 0 To DataGridView1.Rows.Count - 1

            mystrbuild.Append("<tr align='left' valign='top'>")

            For mctr = 0 To DataGridView1.Columns.Count - 1
                If DataGridView1.Columns(mctr).Visible = True Then
                    ' The first two columns (Code and Descrip) are left-aligned, and all later
                    ' columns are right-aligned like the grid.
                    If mctr < 2 Then
                        mystrbuild.Append("<td align='left' valign='top' style='border: solid 1px blue;'>")
                        ' Null or blank cells get a non-breaking space so the bordered cell still
                        ' draws; other values are appended as their text.
                        If IsDBNull(DataGridView1.Rows(nCtr).Cells(mctr).Value) Then
                            mystrbuild.Append("&nbsp")
                        ElseIf Len(Trim(DataGridView1.Rows(nCtr).Cells(mctr).Value)) <= 0 Then
                            mystrbuild.Append("&nbsp")
                        Else
                            mystrbuild.Append(DataGridView1.Rows(nCtr).Cells(mctr).Value)
                        End If
                        mystrbuild.Append("</td>")
                    Else
                        mystrbuild.Append("<td align='right' valign='top' style='border: solid 1px blue;'>")
                        If IsDBNull(DataGridView1.Rows(nCtr).Cells(mctr).Value) Then
                            mystrbuild.Append("&nbsp")
                        ElseIf Len(Trim(DataGridView1.Rows(nCtr).Cells(mctr).Value)) <= 0 Then
                            mystrbuild.Append("&nbsp")
                        Else
                            mystrbuild.Append(DataGridView1.Rows(nCtr).Cells(mctr).Value)
                        End If
                        mystrbuild.Append("</td>")
                    End If
                End If
            Next
            mystrbuild.Append("</tr>")
        Next

        mystrbuild.Append("</table>")

        mystrbuild.Append("</p>")

        mystrbuild.Append("</body>")
        mystrbuild.Append("</html>")
        strContents = mystrbuild.ToString

        ConvertToHtmlFile = strContents
    End Function

    ''' <summary>
    ''' The lookup result replaces the salesperson text; Show trims it and matches it exactly.
    ''' </summary>
    Private Sub h_spercode_Click(ByVal sender As Object, ByVal e As EventArgs) Handles h_spercode.Click
        cmdPrnt.Enabled = False
        spercode.Text = HelpModule.HelpShow("spercode", Me.Name, spercode.Text, "acctcode", sBranCode, "")
        spercode.Focus()
    End Sub

    ''' <summary>
    ''' The chosen reference is used by Show as a substring match, not an exact one.
    ''' </summary>
    Private Sub h_refcode_Click(ByVal sender As Object, ByVal e As EventArgs) Handles h_refcode.Click
        cmdPrnt.Enabled = False
        refcode.Text = HelpModule.HelpShow("reference", Me.Name, refcode.Text, "refdesc", sBranCode, "")
        refcode.Focus()
    End Sub

    ''' <summary>
    ''' Show reads this text through Val, so only its leading number takes effect.
    ''' </summary>
    Private Sub h_pctrcode_Click(ByVal sender As Object, ByVal e As EventArgs) Handles h_pctrcode.Click
        cmdPrnt.Enabled = False
        pctrcode.Text = HelpModule.HelpShow("pctrcode", Me.Name, pctrcode.Text, "acctcode", sBranCode, "")
        pctrcode.Focus()
    End Sub

    ''' <summary>
    ''' As with the profit centre, Show reads this text through Val and compares it against the
    ''' project code, with null project codes treated as 0.
    ''' </summary>
    Private Sub h_projcode_Click(ByVal sender As Object, ByVal e As EventArgs) Handles h_projcode.Click
        cmdPrnt.Enabled = False
        projcode.Text = HelpModule.HelpShow("projcode", Me.Name, projcode.Text, "acctcode", sBranCode, "")
        projcode.Focus()
    End Sub

End Class

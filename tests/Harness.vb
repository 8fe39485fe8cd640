Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Plays the menu program for the tests: its own rows in the salesanal_test database, the
''' session globals, and a shown OESaleAnal. Modal windows that a step opens are answered by a
''' timer on the UI thread.
''' </summary>
Public Module Harness
    Private loaded As Boolean

    Private Sub Rows(ByVal table As String, ByVal ParamArray values()() As Object)
        For Each row As Object() In values
            getdataseq(dsnCompType, dsnCompStr, "insert into " & table & " values (" & String.Join(",", row.Select(Function(v) "?")) & ")", row)
        Next
    End Sub

    Private Sub LoadRows()
        For Each table As String In {"branches", "userrights", "icitems", "glaccts01", "glmast01", "ictran01"}
            getdataseq(dsnCompType, dsnCompStr, "delete from " & table)
        Next
        Rows("branches", {1, "Main"}, {2, "North"})
        Rows("userrights", {"U1", "OE-SALEANAL", "1111111"}, {"U2", "OE-SALEANAL", "1110111"})
        Rows("icitems", {"I1", "Bolt", "B1", "Acme", "Hardware"}, {"I2", "Nut, ""hex""", "B1", "Acme", "Hardware"}, {"I3", "Paint", "B2", "Colorex", "Paints"})
        Rows("glaccts01", {1, "C1", "Alpha"}, {1, "C2", "Beta"}, {2, "C3", "Gamma"}, {1, "C4", "Same"}, {1, "C5", "Same"})
        ' brancode, vochtype, vochno, vochdate, corrcode, reference, spercode, projcode
        Rows("glmast01", {1, "SLS", 1, #1/10/2026#, "C1", "REF-A1", "S1", 7}, {1, "SLS", 2, #2/10/2026#, "C2", "REF-B2", "S2", 0},
             {1, "SRT", 3, #2/20/2026#, "C1", "RET-1", "S1", 7}, {1, "CSL", 4, #3/5/2026#, "C4", "CASH", "S2", 0},
             {1, "CSL", 5, #1/15/2026#, "C4", "CASH", "S2", 0}, {1, "CSL", 6, #2/15/2026#, "C5", "CASH", "S2", 0},
             {2, "SLS", 1, #1/20/2026#, "C3", "REF-C1", "S3", 0}, {1, "SLS", 7, #3/20/2026#, "C2", "REF-B3", "S1", 0},
             {1, "SLS", 8, #4/10/2026#, "C9", "REF-C9", "S1", 0})
        ' brancode, vochtype, vochno, tranno, vochdate, itemcode, qty, rate, amount, discpct,
        ' discamnt, staxpct, staxamnt, netamnt, pctrcode, pctrdesc, drcrsign, iscancel
        Rows("ictran01", {1, "SLS", 1, 1, #1/10/2026#, "I1", 10, 10, 100, 0, 0, 0, 0, 100, 1, "Retail", -1, 0},
             {1, "SLS", 1, 2, #1/10/2026#, "I2", 5, 5, 25, 0, 0, 0, 0, 25, 2, "Trade", -1, 0},
             {1, "SLS", 2, 1, #2/10/2026#, "I3", 4, 50, 200, 0, 0, 0, 0, 200, 2, "Trade", -1, 0},
             {1, "SRT", 3, 1, #2/20/2026#, "I1", 2, 10, 20, 0, 0, 0, 0, 20, 1, "Retail", 1, 0},
             {1, "CSL", 4, 1, #3/5/2026#, "I1", 3, 10, 30, 0, 0, 0, 0, 30, 1, "Retail", -1, 0},
             {1, "CSL", 5, 1, #1/15/2026#, "I3", 1, 50, 50, 0, 0, 0, 0, 50, 1, "Retail", -1, 0},
             {1, "CSL", 6, 1, #2/15/2026#, "I3", 2, 50, 100, 0, 0, 0, 0, 100, 1, "Retail", -1, 0},
             {2, "SLS", 1, 1, #1/20/2026#, "I2", 8, 5, 40, 0, 0, 0, 0, 40, 1, "Retail", -1, 0},
             {1, "SLS", 7, 1, #3/20/2026#, "I1", 100, 10, 1000, 0, 0, 0, 0, 1000, 1, "Retail", -1, 1},
             {1, "SLS", 8, 1, #4/10/2026#, "I9", 6, 1, 6, 0, 0, 0, 0, 6, 1, "Retail", -1, 0})
    End Sub

    ''' <summary>Sets the session of user in branch 1 of the first nbranches, then shows a new form.</summary>
    Public Function Open(Optional ByVal user As String = "U1", Optional ByVal nbranches As Integer = 2, Optional ByVal shown As Boolean = True) As OESaleAnal
        dsnCompType = "System.Data.Odbc"
        dsnCompStr = "Driver={PostgreSQL Unicode};Server=127.0.0.1;Port=5432;Database=salesanal_test;Uid=salesanal;Pwd=salesanal"
        If Not loaded Then LoadRows()
        loaded = True
        sCompName = "Test Co"
        scompnameprint = "TEST COMPANY"
        sUserId = user
        sBranCode = "1"
        sFormpara = "OE-SALEANAL"
        sMenudesc = "Sales Analysis"
        sYearTag = "01"
        sReportLimitDays = 0
        sStartupPath = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(Path.Combine(sStartupPath, "parameters"))
        sComponentPath = Path.GetDirectoryName(GetType(OESaleAnal).Assembly.Location)
        mdatefm = #1/10/2026#
        mdateto = #3/9/2026#
        dtbranches = getdataseq(dsnCompType, dsnCompStr, "select brancode,brandesc from branches where brancode<=? order by brancode", nbranches)
        snoofbranches = dtbranches.Rows.Count
        Dim frm As New OESaleAnal
        If Not shown Then Return frm
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    ''' <summary>Clicks Show and returns the grid's rows.</summary>
    Public Function Report(ByVal frm As OESaleAnal) As DataTable
        frm.cmdShowReport.PerformClick()
        Return CType(frm.DataGridView1.DataSource, DataTable)
    End Function

    ''' <summary>
    ''' Runs act while a timer hands each modal window it opens to answer (by default: close it).
    ''' Returns what each one said: a message box's text, else the window's name.
    ''' </summary>
    Public Function Modals(ByVal act As Action, Optional ByVal answer As Action(Of Form) = Nothing) As List(Of String)
        Dim said As New List(Of String)
        Dim seen As New List(Of Form)
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   If f.Modal AndAlso Not seen.Contains(f) Then
                                       seen.Add(f)
                                       Dim text As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                       said.Add(If(text Is Nothing, f.Name, CStr(text.GetValue(f))))
                                       If answer Is Nothing Then f.Close() Else answer(f)
                                   End If
                               Next
                           End Sub
        t.Start()
        act()
        t.Stop()
        Return said
    End Function

    ''' <summary>Each row of dt as its values joined by "|".</summary>
    Public Function Lines(ByVal dt As DataTable) As String()
        Return dt.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)).ToArray()
    End Function

    Public Function Codes(ByVal dt As DataTable) As String
        Return String.Join(",", dt.Rows.Cast(Of DataRow).Select(Function(r) r("Code")))
    End Function
End Module

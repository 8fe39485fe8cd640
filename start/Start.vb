''' <summary>
''' Example start: does the menu program's part, setting up the session, then opens the Sales
''' Analysis screen.
''' </summary>
Module Start
    Sub Main()
        Dim cs As ConnectionStringSettings = ConfigurationManager.ConnectionStrings("company")
        Dim cfg As Specialized.NameValueCollection = ConfigurationManager.AppSettings
        dsnCompType = cs.ProviderName
        dsnCompStr = cs.ConnectionString
        sCompName = cfg("CompName")
        scompnameprint = cfg("CompNamePrint")
        sUserId = cfg("UserId")
        sBranCode = cfg("BranCode")
        sFormpara = cfg("MenuCode")
        sMenudesc = cfg("MenuDesc")
        sYearTag = cfg("YearTag")
        sReportLimitDays = Val(cfg("ReportLimitDays"))
        sStartupPath = Application.StartupPath
        sComponentPath = Application.StartupPath
        ' The parameters folder is where the tests read and write datefm.txt and dateto.txt.
        ' CreateDirectory does nothing if the folder already exists.
        Directory.CreateDirectory(Path.Combine(sStartupPath, "parameters"))
        mdateto = Today
        ' The default range runs from six months back up to today.
        mdatefm = Today.AddMonths(-6)
        ' All branches are loaded here. The tests show that a count of one hides the branch list.
        dtbranches = getdataseq(dsnCompType, dsnCompStr, "select brancode,brandesc from branches order by brancode")
        snoofbranches = dtbranches.Rows.Count
        Application.Run(New OESaleAnal)
    End Sub
End Module

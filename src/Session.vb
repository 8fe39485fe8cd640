Imports System.Data.Common
Imports System.IO
''' <summary>
''' The session that the menu program sets up before it opens a module form: company, user,
''' branch, access and database, and the helpers that the forms share.
''' </summary>
Public Module Session
    Public dsnCompType As String
    Public dsnCompStr As String
    Public sCompName As String
    Public scompnameprint As String
    Public sUserId As String
    Public sBranCode As String
    Public snoofbranches As Integer
    Public sbranlist As String
    Public dtbranches As DataTable
    Public sMenudesc As String
    Public sFormpara As String
    Public sAccess As String
    Public sYearTag As String
    Public sReportLimitDays As Integer
    Public sStartupPath As String
    Public sComponentPath As String
    Public mdatefm As Date
    Public mdateto As Date
    ' Dates go into SQL text as yyyy-MM-dd, which reads back into a Date in any culture.
    Public sDtQuery As String = "yyyy-MM-dd"
    Public sDTDefaultFMT As String = "dd/MMM/yyyy"

    ''' <summary>
    ''' Runs sQuery on the provider that dsnType names (a DbProviderFactories invariant name) and
    ''' returns its rows. The values fill the query's parameter markers in order.
    ''' </summary>
    Public Function getdataseq(ByVal dsnType As String, ByVal dsnStr As String, ByVal sQuery As String, ByVal ParamArray values() As Object) As DataTable
        Dim factory As DbProviderFactory = DbProviderFactories.GetFactory(dsnType)
        Dim dt As New DataTable
        Using conn As DbConnection = factory.CreateConnection()
            conn.ConnectionString = dsnStr
            conn.Open()
            Dim cmd As DbCommand = conn.CreateCommand()
            cmd.CommandText = sQuery
            For Each value As Object In values
                Dim param As DbParameter = cmd.CreateParameter()
                param.Value = value
                cmd.Parameters.Add(param)
            Next
            Dim da As DbDataAdapter = factory.CreateDataAdapter()
            da.SelectCommand = cmd
            da.Fill(dt)
        End Using
        Return dt
    End Function

    ''' <summary>
    ''' Loads into sAccess the signed-in user's access string for the menu code in frm.Tag. A user
    ''' with no row for it gets no rights.
    ''' </summary>
    Public Sub enbedsecurity(ByVal frm As Form)
        Dim dt As DataTable
        dt = getdataseq(dsnCompType, dsnCompStr, "select access from userrights where userid=? and menucode=?", sUserId, frm.Tag)
        sAccess = ""
        If dt.Rows.Count > 0 Then sAccess = Trim(dt.Rows(0).Item("access").ToString)
    End Sub

    ''' <summary>
    ''' Writes the grid's visible columns as CSV, which Excel opens: a header line, then a line
    ''' per row, each value quoted.
    ''' </summary>
    Public Sub ExportToCsV(ByVal grid As DataGridView, ByVal sFileName As String)
        Dim mystrbuild As New System.Text.StringBuilder
        Dim mline As String = ""
        For Each col As DataGridViewColumn In grid.Columns
            If col.Visible Then mline = mline & IIf(mline = "", "", ",") & CsvField(col.HeaderText)
        Next
        mystrbuild.AppendLine(mline)
        For Each row As DataGridViewRow In grid.Rows
            If row.IsNewRow Then Continue For
            mline = ""
            For Each col As DataGridViewColumn In grid.Columns
                If col.Visible Then mline = mline & IIf(mline = "", "", ",") & CsvField(row.Cells(col.Index).Value)
            Next
            mystrbuild.AppendLine(mline)
        Next
        File.WriteAllText(sFileName, mystrbuild.ToString)
    End Sub

    Private Function CsvField(ByVal value As Object) As String
        If IsDBNull(value) OrElse value Is Nothing Then value = ""
        Return """" & Replace(value.ToString, """", """""") & """"
    End Function
End Module

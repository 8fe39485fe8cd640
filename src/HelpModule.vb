''' <summary>
''' Lookups behind the ">" buttons and F2: a modal pick list of codes, with their descriptions where
''' the table holds them.
''' </summary>
Public Module HelpModule

    ''' <summary>
    ''' Shows the values for sHelpKey and returns the picked code (Enter or a double-click), or
    ''' sCurrent unchanged when nothing is picked (Esc or the window closed).
    ''' </summary>
    Public Function HelpShow(ByVal sHelpKey As String, ByVal sFormName As String, ByVal sCurrent As String, ByVal sField As String, ByVal sBranch As String, ByVal sFilter As String) As String
        ' sQuery is set only in the listed cases, and any other key returns sCurrent before a
        ' query runs or a window opens.
        Dim sQuery As String
        ' values starts empty, so getdataseq adds no parameters except for acctcode, where the
        ' branch fills the query's one "?" marker.
        Dim values() As Object = {}
        Select Case LCase(sHelpKey)
            Case "itemcode"
                sQuery = "select itemcode as code,itemdesc as descrip from icitems order by itemcode"
            Case "itembrand"
                sQuery = "select distinct brandcode as code,branddesc as descrip from icitems where brandcode is not null order by brandcode"
            Case "acctcode"
                ' sYearTag is appended to the table name, so tag "01" reads glaccts01. Val turns
                ' the branch text "1" into 1 for the brancode match. With branch 1, the tests list
                ' C1, C2, C4 and C5 but not C3, which belongs to branch 2.
                sQuery = "select acctcode as code,acctdesc as descrip from glaccts" & sYearTag & " where brancode=? order by acctcode"
                values = {Val(sBranch)}
            Case "spercode"
                ' Queries that select only a code column give a one-column grid. "distinct" lists
                ' a code once even when many rows carry it.
                sQuery = "select distinct spercode as code from glmast" & sYearTag & " where spercode is not null order by spercode"
            Case "reference"
                sQuery = "select distinct reference as code from glmast" & sYearTag & " where reference is not null order by reference"
            Case "pctrcode"
                sQuery = "select distinct pctrcode as code,pctrdesc as descrip from ictran" & sYearTag & " where pctrcode is not null order by pctrcode"
            Case "projcode"
                sQuery = "select distinct projcode as code from glmast" & sYearTag & " where projcode is not null order by projcode"
            Case Else
                Return sCurrent
        End Select
        Dim dtHelp As DataTable = getdataseq(dsnCompType, dsnCompStr, sQuery, values)

        ' mpicked starts as sCurrent, so closing with Esc or the title bar returns the caller's
        ' text unchanged.
        Dim mpicked As String = sCurrent
        Dim frm As New Form
        Dim grid As New DataGridView
        frm.Name = "HelpForm"
        frm.Text = "Help : " & sHelpKey
        frm.Size = New Size(420, 400)
        frm.StartPosition = FormStartPosition.CenterParent
        ' KeyPreview lets the form's KeyDown handler see Enter and Esc before the focused grid
        ' does.
        frm.KeyPreview = True
        With grid
            .Dock = DockStyle.Fill
            .ReadOnly = True
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .MultiSelect = False
            .DataSource = dtHelp
        End With
        frm.Controls.Add(grid)

        ' pick always reads the first column, which every query above aliases as code. With no
        ' rows, CurrentRow is Nothing and the window stays open.
        Dim pick As Action = Sub()
                                 If grid.CurrentRow IsNot Nothing Then
                                     mpicked = Trim(grid.CurrentRow.Cells(0).Value.ToString)
                                     frm.Close()
                                 End If
                             End Sub
        AddHandler grid.CellDoubleClick, Sub(sender As Object, e As DataGridViewCellEventArgs) pick()
        AddHandler frm.KeyDown, Sub(sender As Object, e As KeyEventArgs)
                                    If e.KeyCode = Keys.Enter Then
                                        ' Handled keeps the grid from also acting on Enter.
                                        e.Handled = True
                                        pick()
                                    ElseIf e.KeyCode = Keys.Escape Then
                                        frm.Close()
                                    End If
                                End Sub
        ' ShowDialog blocks until one of the handlers or the user closes the form, so mpicked
        ' holds its final value when it is returned below.
        frm.ShowDialog()
        frm.Dispose()
        Return mpicked
    End Function

End Module

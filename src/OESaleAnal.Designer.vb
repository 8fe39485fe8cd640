<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OESaleAnal
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OESaleAnal))
        Dim ChartArea3 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend3 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series6 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tamount = New System.Windows.Forms.TextBox()
        Me.tqty = New System.Windows.Forms.TextBox()
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportToExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.cmdShowReport = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdPrnt = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdExt = New System.Windows.Forms.ToolStripButton()
        Me.PanelAcct = New System.Windows.Forms.Panel()
        Me.h_projcode = New System.Windows.Forms.Button()
        Me.projcode = New System.Windows.Forms.TextBox()
        Me.h_pctrcode = New System.Windows.Forms.Button()
        Me.pctrcode = New System.Windows.Forms.TextBox()
        Me.h_refcode = New System.Windows.Forms.Button()
        Me.refcode = New System.Windows.Forms.TextBox()
        Me.h_spercode = New System.Windows.Forms.Button()
        Me.spercode = New System.Windows.Forms.TextBox()
        Me.txtrefcode = New System.Windows.Forms.Label()
        Me.txtpctrcode = New System.Windows.Forms.Label()
        Me.txtspercode = New System.Windows.Forms.Label()
        Me.txtprojcode = New System.Windows.Forms.Label()
        Me.valuefilter = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.showfilter = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.h_acctcdfm = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.acctcdfm = New System.Windows.Forms.TextBox()
        Me.BranDefault = New System.Windows.Forms.Button()
        Me.BranAll = New System.Windows.Forms.Button()
        Me.h_brandcdfm = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.brandcdfm = New System.Windows.Forms.TextBox()
        Me.BranchList = New System.Windows.Forms.CheckedListBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dateto = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.datefm = New System.Windows.Forms.DateTimePicker()
        Me.h_itemcdfm = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.itemcdfm = New System.Windows.Forms.TextBox()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Panel1.SuspendLayout()
        Me.MenuStrip.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        Me.PanelAcct.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.tamount)
        Me.Panel1.Controls.Add(Me.tqty)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 505)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1011, 42)
        Me.Panel1.TabIndex = 307
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(708, 9)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(94, 13)
        Me.Label6.TabIndex = 297
        Me.Label6.Text = "Total  Amount :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(490, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(95, 13)
        Me.Label3.TabIndex = 296
        Me.Label3.Text = "Total Quantity :"
        '
        'tamount
        '
        Me.tamount.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.tamount.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.tamount.BackColor = System.Drawing.Color.Lavender
        Me.tamount.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tamount.Location = New System.Drawing.Point(813, 4)
        Me.tamount.MaxLength = 0
        Me.tamount.Name = "tamount"
        Me.tamount.ReadOnly = True
        Me.tamount.Size = New System.Drawing.Size(111, 22)
        Me.tamount.TabIndex = 295
        Me.tamount.TabStop = False
        Me.tamount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tqty
        '
        Me.tqty.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.tqty.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.tqty.BackColor = System.Drawing.Color.Lavender
        Me.tqty.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tqty.Location = New System.Drawing.Point(592, 4)
        Me.tqty.MaxLength = 0
        Me.tqty.Name = "tqty"
        Me.tqty.ReadOnly = True
        Me.tqty.Size = New System.Drawing.Size(111, 22)
        Me.tqty.TabIndex = 294
        Me.tqty.TabStop = False
        Me.tqty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'MenuStrip
        '
        Me.MenuStrip.BackColor = System.Drawing.Color.Lavender
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(1011, 24)
        Me.MenuStrip.TabIndex = 309
        Me.MenuStrip.Text = "MenuStrip"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportToExcelToolStripMenuItem, Me.ToolStripSeparator8, Me.ExitToolStripMenuItem2})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'ExportToExcelToolStripMenuItem
        '
        Me.ExportToExcelToolStripMenuItem.Name = "ExportToExcelToolStripMenuItem"
        Me.ExportToExcelToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ExportToExcelToolStripMenuItem.Text = "Export to Excel"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(149, 6)
        '
        'ExitToolStripMenuItem2
        '
        Me.ExitToolStripMenuItem2.Name = "ExitToolStripMenuItem2"
        Me.ExitToolStripMenuItem2.Size = New System.Drawing.Size(152, 22)
        Me.ExitToolStripMenuItem2.Text = "E&xit"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(38, 20)
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdShowReport, Me.ToolStripSeparator10, Me.cmdPrnt, Me.ToolStripSeparator1, Me.cmdExt})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(1011, 38)
        Me.ToolStrip.TabIndex = 310
        Me.ToolStrip.TabStop = True
        Me.ToolStrip.Text = "ToolStrip"
        '
        'cmdShowReport
        '
        Me.cmdShowReport.Image = CType(resources.GetObject("cmdShowReport.Image"), System.Drawing.Image)
        Me.cmdShowReport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdShowReport.Name = "cmdShowReport"
        Me.cmdShowReport.Size = New System.Drawing.Size(40, 35)
        Me.cmdShowReport.Text = "&Show"
        Me.cmdShowReport.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 38)
        '
        'cmdPrnt
        '
        Me.cmdPrnt.AutoSize = False
        Me.cmdPrnt.Image = CType(resources.GetObject("cmdPrnt.Image"), System.Drawing.Image)
        Me.cmdPrnt.ImageTransparentColor = System.Drawing.Color.Black
        Me.cmdPrnt.Name = "cmdPrnt"
        Me.cmdPrnt.Size = New System.Drawing.Size(40, 33)
        Me.cmdPrnt.Tag = "F01-08"
        Me.cmdPrnt.Text = "&Print"
        Me.cmdPrnt.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 38)
        '
        'cmdExt
        '
        Me.cmdExt.AutoSize = False
        Me.cmdExt.Image = CType(resources.GetObject("cmdExt.Image"), System.Drawing.Image)
        Me.cmdExt.ImageTransparentColor = System.Drawing.Color.Black
        Me.cmdExt.Name = "cmdExt"
        Me.cmdExt.Size = New System.Drawing.Size(40, 33)
        Me.cmdExt.Tag = "F01-03"
        Me.cmdExt.Text = "&Close"
        Me.cmdExt.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'PanelAcct
        '
        Me.PanelAcct.BackColor = System.Drawing.Color.White
        Me.PanelAcct.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelAcct.Controls.Add(Me.h_projcode)
        Me.PanelAcct.Controls.Add(Me.projcode)
        Me.PanelAcct.Controls.Add(Me.h_pctrcode)
        Me.PanelAcct.Controls.Add(Me.pctrcode)
        Me.PanelAcct.Controls.Add(Me.h_refcode)
        Me.PanelAcct.Controls.Add(Me.refcode)
        Me.PanelAcct.Controls.Add(Me.h_spercode)
        Me.PanelAcct.Controls.Add(Me.spercode)
        Me.PanelAcct.Controls.Add(Me.txtrefcode)
        Me.PanelAcct.Controls.Add(Me.txtpctrcode)
        Me.PanelAcct.Controls.Add(Me.txtspercode)
        Me.PanelAcct.Controls.Add(Me.txtprojcode)
        Me.PanelAcct.Controls.Add(Me.valuefilter)
        Me.PanelAcct.Controls.Add(Me.Label9)
        Me.PanelAcct.Controls.Add(Me.showfilter)
        Me.PanelAcct.Controls.Add(Me.Label7)
        Me.PanelAcct.Controls.Add(Me.h_acctcdfm)
        Me.PanelAcct.Controls.Add(Me.Label11)
        Me.PanelAcct.Controls.Add(Me.acctcdfm)
        Me.PanelAcct.Controls.Add(Me.BranDefault)
        Me.PanelAcct.Controls.Add(Me.BranAll)
        Me.PanelAcct.Controls.Add(Me.h_brandcdfm)
        Me.PanelAcct.Controls.Add(Me.Label10)
        Me.PanelAcct.Controls.Add(Me.brandcdfm)
        Me.PanelAcct.Controls.Add(Me.BranchList)
        Me.PanelAcct.Controls.Add(Me.Label2)
        Me.PanelAcct.Controls.Add(Me.dateto)
        Me.PanelAcct.Controls.Add(Me.Label1)
        Me.PanelAcct.Controls.Add(Me.datefm)
        Me.PanelAcct.Controls.Add(Me.h_itemcdfm)
        Me.PanelAcct.Controls.Add(Me.Label5)
        Me.PanelAcct.Controls.Add(Me.itemcdfm)
        Me.PanelAcct.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelAcct.Location = New System.Drawing.Point(0, 62)
        Me.PanelAcct.Name = "PanelAcct"
        Me.PanelAcct.Size = New System.Drawing.Size(1011, 131)
        Me.PanelAcct.TabIndex = 311
        '
        'h_projcode
        '
        Me.h_projcode.BackColor = System.Drawing.Color.DarkGray
        Me.h_projcode.Location = New System.Drawing.Point(576, 93)
        Me.h_projcode.Name = "h_projcode"
        Me.h_projcode.Size = New System.Drawing.Size(21, 23)
        Me.h_projcode.TabIndex = 527
        Me.h_projcode.TabStop = False
        Me.h_projcode.Text = ">"
        Me.h_projcode.UseVisualStyleBackColor = False
        '
        'projcode
        '
        Me.projcode.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.projcode.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.projcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.projcode.Location = New System.Drawing.Point(486, 93)
        Me.projcode.MaxLength = 0
        Me.projcode.Name = "projcode"
        Me.projcode.Size = New System.Drawing.Size(93, 22)
        Me.projcode.TabIndex = 526
        '
        'h_pctrcode
        '
        Me.h_pctrcode.BackColor = System.Drawing.Color.DarkGray
        Me.h_pctrcode.Location = New System.Drawing.Point(575, 65)
        Me.h_pctrcode.Name = "h_pctrcode"
        Me.h_pctrcode.Size = New System.Drawing.Size(21, 23)
        Me.h_pctrcode.TabIndex = 525
        Me.h_pctrcode.TabStop = False
        Me.h_pctrcode.Text = ">"
        Me.h_pctrcode.UseVisualStyleBackColor = False
        '
        'pctrcode
        '
        Me.pctrcode.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.pctrcode.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.pctrcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pctrcode.Location = New System.Drawing.Point(485, 65)
        Me.pctrcode.MaxLength = 0
        Me.pctrcode.Name = "pctrcode"
        Me.pctrcode.Size = New System.Drawing.Size(93, 22)
        Me.pctrcode.TabIndex = 524
        '
        'h_refcode
        '
        Me.h_refcode.BackColor = System.Drawing.Color.DarkGray
        Me.h_refcode.Location = New System.Drawing.Point(576, 37)
        Me.h_refcode.Name = "h_refcode"
        Me.h_refcode.Size = New System.Drawing.Size(21, 23)
        Me.h_refcode.TabIndex = 523
        Me.h_refcode.TabStop = False
        Me.h_refcode.Text = ">"
        Me.h_refcode.UseVisualStyleBackColor = False
        '
        'refcode
        '
        Me.refcode.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.refcode.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.refcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.refcode.Location = New System.Drawing.Point(486, 37)
        Me.refcode.MaxLength = 0
        Me.refcode.Name = "refcode"
        Me.refcode.Size = New System.Drawing.Size(93, 22)
        Me.refcode.TabIndex = 522
        '
        'h_spercode
        '
        Me.h_spercode.BackColor = System.Drawing.Color.DarkGray
        Me.h_spercode.Location = New System.Drawing.Point(576, 10)
        Me.h_spercode.Name = "h_spercode"
        Me.h_spercode.Size = New System.Drawing.Size(21, 23)
        Me.h_spercode.TabIndex = 521
        Me.h_spercode.TabStop = False
        Me.h_spercode.Text = ">"
        Me.h_spercode.UseVisualStyleBackColor = False
        '
        'spercode
        '
        Me.spercode.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.spercode.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.spercode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.spercode.Location = New System.Drawing.Point(486, 10)
        Me.spercode.MaxLength = 0
        Me.spercode.Name = "spercode"
        Me.spercode.Size = New System.Drawing.Size(93, 22)
        Me.spercode.TabIndex = 520
        '
        'txtrefcode
        '
        Me.txtrefcode.AutoSize = True
        Me.txtrefcode.Location = New System.Drawing.Point(423, 42)
        Me.txtrefcode.Name = "txtrefcode"
        Me.txtrefcode.Size = New System.Drawing.Size(57, 13)
        Me.txtrefcode.TabIndex = 519
        Me.txtrefcode.Text = "Reference"
        Me.txtrefcode.Visible = False
        '
        'txtpctrcode
        '
        Me.txtpctrcode.AutoSize = True
        Me.txtpctrcode.Location = New System.Drawing.Point(414, 70)
        Me.txtpctrcode.Name = "txtpctrcode"
        Me.txtpctrcode.Size = New System.Drawing.Size(65, 13)
        Me.txtpctrcode.TabIndex = 518
        Me.txtpctrcode.Text = "Profit Centre"
        '
        'txtspercode
        '
        Me.txtspercode.AutoSize = True
        Me.txtspercode.Location = New System.Drawing.Point(409, 15)
        Me.txtspercode.Name = "txtspercode"
        Me.txtspercode.Size = New System.Drawing.Size(69, 13)
        Me.txtspercode.TabIndex = 517
        Me.txtspercode.Text = "Sales Person"
        '
        'txtprojcode
        '
        Me.txtprojcode.AutoSize = True
        Me.txtprojcode.Location = New System.Drawing.Point(440, 98)
        Me.txtprojcode.Name = "txtprojcode"
        Me.txtprojcode.Size = New System.Drawing.Size(40, 13)
        Me.txtprojcode.TabIndex = 516
        Me.txtprojcode.Text = "Project"
        '
        'valuefilter
        '
        Me.valuefilter.BackColor = System.Drawing.SystemColors.Window
        Me.valuefilter.FormattingEnabled = True
        Me.valuefilter.Items.AddRange(New Object() {"QUANTITY", "VALUE"})
        Me.valuefilter.Location = New System.Drawing.Point(653, 98)
        Me.valuefilter.Name = "valuefilter"
        Me.valuefilter.Size = New System.Drawing.Size(171, 21)
        Me.valuefilter.TabIndex = 496
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(696, 81)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(59, 13)
        Me.Label9.TabIndex = 495
        Me.Label9.Text = "Value Filter"
        '
        'showfilter
        '
        Me.showfilter.BackColor = System.Drawing.SystemColors.Window
        Me.showfilter.FormattingEnabled = True
        Me.showfilter.Items.AddRange(New Object() {"ITEM-WISE", "PARTY-WISE"})
        Me.showfilter.Location = New System.Drawing.Point(653, 54)
        Me.showfilter.Name = "showfilter"
        Me.showfilter.Size = New System.Drawing.Size(171, 21)
        Me.showfilter.TabIndex = 494
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(696, 37)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(65, 13)
        Me.Label7.TabIndex = 493
        Me.Label7.Text = "Show Filter :"
        '
        'h_acctcdfm
        '
        Me.h_acctcdfm.BackColor = System.Drawing.Color.DarkGray
        Me.h_acctcdfm.Location = New System.Drawing.Point(226, 93)
        Me.h_acctcdfm.Name = "h_acctcdfm"
        Me.h_acctcdfm.Size = New System.Drawing.Size(21, 23)
        Me.h_acctcdfm.TabIndex = 485
        Me.h_acctcdfm.TabStop = False
        Me.h_acctcdfm.Text = ">"
        Me.h_acctcdfm.UseVisualStyleBackColor = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(31, 98)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(75, 13)
        Me.Label11.TabIndex = 488
        Me.Label11.Text = "Account Code"
        '
        'acctcdfm
        '
        Me.acctcdfm.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.acctcdfm.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.acctcdfm.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.acctcdfm.Location = New System.Drawing.Point(113, 93)
        Me.acctcdfm.MaxLength = 0
        Me.acctcdfm.Name = "acctcdfm"
        Me.acctcdfm.Size = New System.Drawing.Size(111, 22)
        Me.acctcdfm.TabIndex = 484
        '
        'BranDefault
        '
        Me.BranDefault.BackColor = System.Drawing.Color.White
        Me.BranDefault.Location = New System.Drawing.Point(909, 81)
        Me.BranDefault.Name = "BranDefault"
        Me.BranDefault.Size = New System.Drawing.Size(91, 23)
        Me.BranDefault.TabIndex = 458
        Me.BranDefault.TabStop = False
        Me.BranDefault.Text = "Select Default"
        Me.BranDefault.UseVisualStyleBackColor = False
        '
        'BranAll
        '
        Me.BranAll.BackColor = System.Drawing.Color.White
        Me.BranAll.Location = New System.Drawing.Point(830, 81)
        Me.BranAll.Name = "BranAll"
        Me.BranAll.Size = New System.Drawing.Size(78, 23)
        Me.BranAll.TabIndex = 457
        Me.BranAll.TabStop = False
        Me.BranAll.Text = "Select ALL"
        Me.BranAll.UseVisualStyleBackColor = False
        '
        'h_brandcdfm
        '
        Me.h_brandcdfm.BackColor = System.Drawing.Color.DarkGray
        Me.h_brandcdfm.Location = New System.Drawing.Point(226, 65)
        Me.h_brandcdfm.Name = "h_brandcdfm"
        Me.h_brandcdfm.Size = New System.Drawing.Size(21, 23)
        Me.h_brandcdfm.TabIndex = 444
        Me.h_brandcdfm.TabStop = False
        Me.h_brandcdfm.Text = ">"
        Me.h_brandcdfm.UseVisualStyleBackColor = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(48, 70)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(58, 13)
        Me.Label10.TabIndex = 447
        Me.Label10.Text = "Item Brand"
        '
        'brandcdfm
        '
        Me.brandcdfm.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.brandcdfm.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.brandcdfm.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.brandcdfm.Location = New System.Drawing.Point(113, 65)
        Me.brandcdfm.MaxLength = 0
        Me.brandcdfm.Name = "brandcdfm"
        Me.brandcdfm.Size = New System.Drawing.Size(111, 22)
        Me.brandcdfm.TabIndex = 443
        '
        'BranchList
        '
        Me.BranchList.Enabled = False
        Me.BranchList.FormattingEnabled = True
        Me.BranchList.Location = New System.Drawing.Point(830, 10)
        Me.BranchList.Name = "BranchList"
        Me.BranchList.ScrollAlwaysVisible = True
        Me.BranchList.Size = New System.Drawing.Size(170, 49)
        Me.BranchList.TabIndex = 404
        Me.BranchList.ThreeDCheckBoxes = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(229, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(26, 13)
        Me.Label2.TabIndex = 197
        Me.Label2.Text = "To :"
        '
        'dateto
        '
        Me.dateto.CustomFormat = "dd/MMM/yyyy"
        Me.dateto.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dateto.Location = New System.Drawing.Point(261, 11)
        Me.dateto.Name = "dateto"
        Me.dateto.Size = New System.Drawing.Size(111, 20)
        Me.dateto.TabIndex = 195
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(94, 13)
        Me.Label1.TabIndex = 196
        Me.Label1.Text = "Date Range, From"
        '
        'datefm
        '
        Me.datefm.CustomFormat = "dd/MMM/yyyy"
        Me.datefm.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.datefm.Location = New System.Drawing.Point(113, 11)
        Me.datefm.Name = "datefm"
        Me.datefm.Size = New System.Drawing.Size(111, 20)
        Me.datefm.TabIndex = 194
        '
        'h_itemcdfm
        '
        Me.h_itemcdfm.BackColor = System.Drawing.Color.DarkGray
        Me.h_itemcdfm.Location = New System.Drawing.Point(226, 37)
        Me.h_itemcdfm.Name = "h_itemcdfm"
        Me.h_itemcdfm.Size = New System.Drawing.Size(21, 23)
        Me.h_itemcdfm.TabIndex = 10
        Me.h_itemcdfm.TabStop = False
        Me.h_itemcdfm.Text = ">"
        Me.h_itemcdfm.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(52, 42)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(55, 13)
        Me.Label5.TabIndex = 191
        Me.Label5.Text = "Item Code"
        '
        'itemcdfm
        '
        Me.itemcdfm.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.itemcdfm.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.itemcdfm.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.itemcdfm.Location = New System.Drawing.Point(113, 37)
        Me.itemcdfm.MaxLength = 0
        Me.itemcdfm.Name = "itemcdfm"
        Me.itemcdfm.Size = New System.Drawing.Size(111, 22)
        Me.itemcdfm.TabIndex = 9
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage1)
        Me.TabControl2.Controls.Add(Me.TabPage4)
        Me.TabControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TabControl2.Location = New System.Drawing.Point(0, 193)
        Me.TabControl2.Multiline = True
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.ShowToolTips = True
        Me.TabControl2.Size = New System.Drawing.Size(1011, 312)
        Me.TabControl2.TabIndex = 326
        Me.TabControl2.Tag = ""
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.DataGridView1)
        Me.TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(2)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(2)
        Me.TabPage1.Size = New System.Drawing.Size(1003, 286)
        Me.TabPage1.TabIndex = 3
        Me.TabPage1.Text = "Tabular Data"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(2, 2)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.Size = New System.Drawing.Size(999, 282)
        Me.DataGridView1.TabIndex = 313
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Panel2)
        Me.TabPage4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage4.ForeColor = System.Drawing.Color.RoyalBlue
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(1003, 286)
        Me.TabPage4.TabIndex = 0
        Me.TabPage4.Text = "Graph / Chart"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.Chart1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(997, 280)
        Me.Panel2.TabIndex = 29
        '
        'Chart1
        '
        ChartArea3.Name = "ChartArea1"
        Me.Chart1.ChartAreas.Add(ChartArea3)
        Me.Chart1.Dock = System.Windows.Forms.DockStyle.Fill
        Legend3.Name = "Legend1"
        Me.Chart1.Legends.Add(Legend3)
        Me.Chart1.Location = New System.Drawing.Point(0, 0)
        Me.Chart1.Name = "Chart1"
        Series6.ChartArea = "ChartArea1"
        Series6.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Pie
        Series6.Legend = "Legend1"
        Series6.Name = "Sales"
        Me.Chart1.Series.Add(Series6)
        Me.Chart1.Size = New System.Drawing.Size(993, 276)
        Me.Chart1.TabIndex = 318
        Me.Chart1.Text = "Chart3"
        '
        'OESaleAnal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1011, 547)
        Me.Controls.Add(Me.TabControl2)
        Me.Controls.Add(Me.PanelAcct)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.MenuStrip)
        Me.Controls.Add(Me.Panel1)
        Me.HelpButton = True
        Me.KeyPreview = True
        Me.Name = "OESaleAnal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.PanelAcct.ResumeLayout(False)
        Me.PanelAcct.PerformLayout()
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tamount As System.Windows.Forms.TextBox
    Friend WithEvents tqty As System.Windows.Forms.TextBox
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportToExcelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdShowReport As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdPrnt As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdExt As System.Windows.Forms.ToolStripButton
    Friend WithEvents PanelAcct As System.Windows.Forms.Panel
    Friend WithEvents h_brandcdfm As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents brandcdfm As System.Windows.Forms.TextBox
    Friend WithEvents BranchList As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dateto As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents datefm As System.Windows.Forms.DateTimePicker
    Friend WithEvents h_itemcdfm As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents itemcdfm As System.Windows.Forms.TextBox
    Friend WithEvents BranDefault As System.Windows.Forms.Button
    Friend WithEvents BranAll As System.Windows.Forms.Button
    Friend WithEvents h_acctcdfm As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents acctcdfm As System.Windows.Forms.TextBox
    Friend WithEvents showfilter As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents valuefilter As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Chart1 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents h_projcode As System.Windows.Forms.Button
    Friend WithEvents projcode As System.Windows.Forms.TextBox
    Friend WithEvents h_pctrcode As System.Windows.Forms.Button
    Friend WithEvents pctrcode As System.Windows.Forms.TextBox
    Friend WithEvents h_refcode As System.Windows.Forms.Button
    Friend WithEvents refcode As System.Windows.Forms.TextBox
    Friend WithEvents h_spercode As System.Windows.Forms.Button
    Friend WithEvents spercode As System.Windows.Forms.TextBox
    Friend WithEvents txtrefcode As System.Windows.Forms.Label
    Friend WithEvents txtpctrcode As System.Windows.Forms.Label
    Friend WithEvents txtspercode As System.Windows.Forms.Label
    Friend WithEvents txtprojcode As System.Windows.Forms.Label
End Class

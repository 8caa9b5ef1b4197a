<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class icitems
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(icitems))
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportToExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportToPDFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.PrintPreviewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintToPrinterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.findcategory = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.ctrlcode = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ctrldesc = New System.Windows.Forms.ComboBox()
        Me.findbrand = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.finditem = New System.Windows.Forms.TextBox()
        Me.Find_Now = New System.Windows.Forms.Button()
        Me.FindStr = New System.Windows.Forms.TextBox()
        Me.GridFind = New System.Windows.Forms.DataGridView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmdExt = New System.Windows.Forms.Button()
        Me.cmdRev = New System.Windows.Forms.Button()
        Me.cmdDel = New System.Windows.Forms.Button()
        Me.cmdEdt = New System.Windows.Forms.Button()
        Me.cmdNew = New System.Windows.Forms.Button()
        Me.cmdSav = New System.Windows.Forms.Button()
        Me.Cntr = New System.Windows.Forms.Panel()
        Me.expirable = New System.Windows.Forms.CheckBox()
        Me.brandcode = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.branddesc = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.saleprice = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.purcprice = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.reordlevel = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.maxstock = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.minstock = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.pkngunit = New System.Windows.Forms.ComboBox()
        Me.catecode = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.catedesc = New System.Windows.Forms.ComboBox()
        Me.inactuser = New System.Windows.Forms.TextBox()
        Me.inactdttm = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.itemcode = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.staxpct = New System.Windows.Forms.TextBox()
        Me.Inactive = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.itemdesc = New System.Windows.Forms.TextBox()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.MenuStrip.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.GridFind, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Cntr.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        Me.MenuStrip.BackColor = System.Drawing.Color.Lavender
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Padding = New System.Windows.Forms.Padding(9, 3, 0, 3)
        Me.MenuStrip.Size = New System.Drawing.Size(1203, 35)
        Me.MenuStrip.TabIndex = 144
        Me.MenuStrip.Text = "MenuStrip"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportToExcelToolStripMenuItem, Me.ExportToPDFToolStripMenuItem, Me.ToolStripSeparator7, Me.PrintPreviewToolStripMenuItem, Me.PrintToPrinterToolStripMenuItem, Me.ToolStripSeparator8, Me.ExitToolStripMenuItem2})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(50, 29)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'ExportToExcelToolStripMenuItem
        '
        Me.ExportToExcelToolStripMenuItem.Name = "ExportToExcelToolStripMenuItem"
        Me.ExportToExcelToolStripMenuItem.Size = New System.Drawing.Size(200, 30)
        Me.ExportToExcelToolStripMenuItem.Text = "Export to Excel"
        '
        'ExportToPDFToolStripMenuItem
        '
        Me.ExportToPDFToolStripMenuItem.Name = "ExportToPDFToolStripMenuItem"
        Me.ExportToPDFToolStripMenuItem.Size = New System.Drawing.Size(200, 30)
        Me.ExportToPDFToolStripMenuItem.Text = "Export to PDF"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(197, 6)
        '
        'PrintPreviewToolStripMenuItem
        '
        Me.PrintPreviewToolStripMenuItem.Name = "PrintPreviewToolStripMenuItem"
        Me.PrintPreviewToolStripMenuItem.Size = New System.Drawing.Size(200, 30)
        Me.PrintPreviewToolStripMenuItem.Text = "Print Preview"
        '
        'PrintToPrinterToolStripMenuItem
        '
        Me.PrintToPrinterToolStripMenuItem.Name = "PrintToPrinterToolStripMenuItem"
        Me.PrintToPrinterToolStripMenuItem.Size = New System.Drawing.Size(200, 30)
        Me.PrintToPrinterToolStripMenuItem.Text = "Print to Printer"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(197, 6)
        '
        'ExitToolStripMenuItem2
        '
        Me.ExitToolStripMenuItem2.Name = "ExitToolStripMenuItem2"
        Me.ExitToolStripMenuItem2.Size = New System.Drawing.Size(200, 30)
        Me.ExitToolStripMenuItem2.Text = "E&xit"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(51, 29)
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel2.Controls.Add(Me.findcategory)
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.Controls.Add(Me.ctrlcode)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.ctrldesc)
        Me.Panel2.Controls.Add(Me.findbrand)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.finditem)
        Me.Panel2.Controls.Add(Me.Find_Now)
        Me.Panel2.Controls.Add(Me.FindStr)
        Me.Panel2.Controls.Add(Me.GridFind)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(0, 35)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(585, 650)
        Me.Panel2.TabIndex = 145
        '
        'findcategory
        '
        Me.findcategory.BackColor = System.Drawing.SystemColors.Info
        Me.findcategory.Location = New System.Drawing.Point(77, 570)
        Me.findcategory.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.findcategory.Name = "findcategory"
        Me.findcategory.Size = New System.Drawing.Size(142, 26)
        Me.findcategory.TabIndex = 208
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(119, 544)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(73, 20)
        Me.Label14.TabIndex = 207
        Me.Label14.Text = "Category"
        '
        'ctrlcode
        '
        Me.ctrlcode.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ctrlcode.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ctrlcode.BackColor = System.Drawing.SystemColors.Info
        Me.ctrlcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrlcode.Location = New System.Drawing.Point(465, 15)
        Me.ctrlcode.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.ctrlcode.MaxLength = 20
        Me.ctrlcode.Name = "ctrlcode"
        Me.ctrlcode.ReadOnly = True
        Me.ctrlcode.Size = New System.Drawing.Size(112, 30)
        Me.ctrlcode.TabIndex = 206
        Me.ctrlcode.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ctrlcode.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(345, 23)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 20)
        Me.Label1.TabIndex = 205
        Me.Label1.Text = "Control Code :"
        '
        'ctrldesc
        '
        Me.ctrldesc.BackColor = System.Drawing.SystemColors.Info
        Me.ctrldesc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ctrldesc.FormattingEnabled = True
        Me.ctrldesc.Location = New System.Drawing.Point(12, 55)
        Me.ctrldesc.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.ctrldesc.Name = "ctrldesc"
        Me.ctrldesc.Size = New System.Drawing.Size(565, 28)
        Me.ctrldesc.TabIndex = 204
        '
        'findbrand
        '
        Me.findbrand.BackColor = System.Drawing.SystemColors.Info
        Me.findbrand.Location = New System.Drawing.Point(244, 571)
        Me.findbrand.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.findbrand.Name = "findbrand"
        Me.findbrand.Size = New System.Drawing.Size(142, 26)
        Me.findbrand.TabIndex = 162
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(286, 545)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(60, 20)
        Me.Label9.TabIndex = 161
        Me.Label9.Text = "Brand :"
        '
        'finditem
        '
        Me.finditem.BackColor = System.Drawing.SystemColors.Info
        Me.finditem.Location = New System.Drawing.Point(14, 508)
        Me.finditem.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.finditem.Name = "finditem"
        Me.finditem.Size = New System.Drawing.Size(142, 26)
        Me.finditem.TabIndex = 59
        '
        'Find_Now
        '
        Me.Find_Now.Location = New System.Drawing.Point(465, 562)
        Me.Find_Now.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Find_Now.Name = "Find_Now"
        Me.Find_Now.Size = New System.Drawing.Size(96, 35)
        Me.Find_Now.TabIndex = 58
        Me.Find_Now.Text = "Find_Now"
        Me.Find_Now.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Find_Now.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Find_Now.UseVisualStyleBackColor = True
        '
        'FindStr
        '
        Me.FindStr.BackColor = System.Drawing.SystemColors.Info
        Me.FindStr.Location = New System.Drawing.Point(168, 508)
        Me.FindStr.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.FindStr.Name = "FindStr"
        Me.FindStr.Size = New System.Drawing.Size(409, 26)
        Me.FindStr.TabIndex = 57
        '
        'GridFind
        '
        Me.GridFind.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridFind.Location = New System.Drawing.Point(12, 103)
        Me.GridFind.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GridFind.Name = "GridFind"
        Me.GridFind.Size = New System.Drawing.Size(565, 395)
        Me.GridFind.TabIndex = 4
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Lavender
        Me.Panel1.Controls.Add(Me.cmdExt)
        Me.Panel1.Controls.Add(Me.cmdRev)
        Me.Panel1.Controls.Add(Me.cmdDel)
        Me.Panel1.Controls.Add(Me.cmdEdt)
        Me.Panel1.Controls.Add(Me.cmdNew)
        Me.Panel1.Controls.Add(Me.cmdSav)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(585, 35)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(618, 66)
        Me.Panel1.TabIndex = 147
        '
        'cmdExt
        '
        Me.cmdExt.Image = CType(resources.GetObject("cmdExt.Image"), System.Drawing.Image)
        Me.cmdExt.Location = New System.Drawing.Point(544, 7)
        Me.cmdExt.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cmdExt.Name = "cmdExt"
        Me.cmdExt.Size = New System.Drawing.Size(66, 54)
        Me.cmdExt.TabIndex = 90
        Me.cmdExt.Text = "&Clos"
        Me.cmdExt.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdExt.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdExt.UseVisualStyleBackColor = True
        '
        'cmdRev
        '
        Me.cmdRev.Image = CType(resources.GetObject("cmdRev.Image"), System.Drawing.Image)
        Me.cmdRev.Location = New System.Drawing.Point(213, 6)
        Me.cmdRev.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cmdRev.Name = "cmdRev"
        Me.cmdRev.Size = New System.Drawing.Size(66, 54)
        Me.cmdRev.TabIndex = 4
        Me.cmdRev.Text = "&Can"
        Me.cmdRev.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdRev.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdRev.UseVisualStyleBackColor = True
        '
        'cmdDel
        '
        Me.cmdDel.Image = CType(resources.GetObject("cmdDel.Image"), System.Drawing.Image)
        Me.cmdDel.Location = New System.Drawing.Point(283, 6)
        Me.cmdDel.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cmdDel.Name = "cmdDel"
        Me.cmdDel.Size = New System.Drawing.Size(66, 54)
        Me.cmdDel.TabIndex = 2
        Me.cmdDel.Text = "&Del"
        Me.cmdDel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdDel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdDel.UseVisualStyleBackColor = True
        '
        'cmdEdt
        '
        Me.cmdEdt.Image = CType(resources.GetObject("cmdEdt.Image"), System.Drawing.Image)
        Me.cmdEdt.Location = New System.Drawing.Point(74, 6)
        Me.cmdEdt.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cmdEdt.Name = "cmdEdt"
        Me.cmdEdt.Size = New System.Drawing.Size(66, 54)
        Me.cmdEdt.TabIndex = 1
        Me.cmdEdt.Text = "&Edt"
        Me.cmdEdt.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdEdt.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdEdt.UseVisualStyleBackColor = True
        '
        'cmdNew
        '
        Me.cmdNew.Image = CType(resources.GetObject("cmdNew.Image"), System.Drawing.Image)
        Me.cmdNew.Location = New System.Drawing.Point(6, 6)
        Me.cmdNew.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cmdNew.Name = "cmdNew"
        Me.cmdNew.Size = New System.Drawing.Size(66, 54)
        Me.cmdNew.TabIndex = 0
        Me.cmdNew.Text = "&New"
        Me.cmdNew.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdNew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdNew.UseVisualStyleBackColor = True
        '
        'cmdSav
        '
        Me.cmdSav.Image = CType(resources.GetObject("cmdSav.Image"), System.Drawing.Image)
        Me.cmdSav.Location = New System.Drawing.Point(144, 6)
        Me.cmdSav.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cmdSav.Name = "cmdSav"
        Me.cmdSav.Size = New System.Drawing.Size(66, 54)
        Me.cmdSav.TabIndex = 3
        Me.cmdSav.Text = "&Sav"
        Me.cmdSav.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdSav.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdSav.UseVisualStyleBackColor = True
        '
        'Cntr
        '
        Me.Cntr.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Cntr.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Cntr.Controls.Add(Me.expirable)
        Me.Cntr.Controls.Add(Me.brandcode)
        Me.Cntr.Controls.Add(Me.Label8)
        Me.Cntr.Controls.Add(Me.branddesc)
        Me.Cntr.Controls.Add(Me.Label2)
        Me.Cntr.Controls.Add(Me.saleprice)
        Me.Cntr.Controls.Add(Me.Label4)
        Me.Cntr.Controls.Add(Me.purcprice)
        Me.Cntr.Controls.Add(Me.Label15)
        Me.Cntr.Controls.Add(Me.Label13)
        Me.Cntr.Controls.Add(Me.reordlevel)
        Me.Cntr.Controls.Add(Me.Label11)
        Me.Cntr.Controls.Add(Me.maxstock)
        Me.Cntr.Controls.Add(Me.Label12)
        Me.Cntr.Controls.Add(Me.minstock)
        Me.Cntr.Controls.Add(Me.Label7)
        Me.Cntr.Controls.Add(Me.pkngunit)
        Me.Cntr.Controls.Add(Me.catecode)
        Me.Cntr.Controls.Add(Me.Label6)
        Me.Cntr.Controls.Add(Me.catedesc)
        Me.Cntr.Controls.Add(Me.inactuser)
        Me.Cntr.Controls.Add(Me.inactdttm)
        Me.Cntr.Controls.Add(Me.Label3)
        Me.Cntr.Controls.Add(Me.itemcode)
        Me.Cntr.Controls.Add(Me.Label10)
        Me.Cntr.Controls.Add(Me.staxpct)
        Me.Cntr.Controls.Add(Me.Inactive)
        Me.Cntr.Controls.Add(Me.Label5)
        Me.Cntr.Controls.Add(Me.itemdesc)
        Me.Cntr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Cntr.Location = New System.Drawing.Point(585, 101)
        Me.Cntr.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Cntr.Name = "Cntr"
        Me.Cntr.Size = New System.Drawing.Size(618, 584)
        Me.Cntr.TabIndex = 148
        '
        'expirable
        '
        Me.expirable.AutoSize = True
        Me.expirable.Location = New System.Drawing.Point(153, 149)
        Me.expirable.Name = "expirable"
        Me.expirable.Size = New System.Drawing.Size(22, 21)
        Me.expirable.TabIndex = 280
        Me.expirable.UseVisualStyleBackColor = True
        '
        'brandcode
        '
        Me.brandcode.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.brandcode.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.brandcode.BackColor = System.Drawing.SystemColors.Info
        Me.brandcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.brandcode.Location = New System.Drawing.Point(520, 477)
        Me.brandcode.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.brandcode.MaxLength = 20
        Me.brandcode.Name = "brandcode"
        Me.brandcode.ReadOnly = True
        Me.brandcode.Size = New System.Drawing.Size(52, 30)
        Me.brandcode.TabIndex = 278
        Me.brandcode.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(165, 232)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(52, 20)
        Me.Label8.TabIndex = 277
        Me.Label8.Text = "Brand"
        '
        'branddesc
        '
        Me.branddesc.BackColor = System.Drawing.SystemColors.Info
        Me.branddesc.FormattingEnabled = True
        Me.branddesc.Location = New System.Drawing.Point(233, 228)
        Me.branddesc.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.branddesc.Name = "branddesc"
        Me.branddesc.Size = New System.Drawing.Size(210, 28)
        Me.branddesc.TabIndex = 276
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(62, 398)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 20)
        Me.Label2.TabIndex = 275
        Me.Label2.Text = "Sale Rate"
        '
        'saleprice
        '
        Me.saleprice.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.saleprice.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.saleprice.BackColor = System.Drawing.Color.White
        Me.saleprice.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.saleprice.Location = New System.Drawing.Point(153, 392)
        Me.saleprice.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.saleprice.MaxLength = 20
        Me.saleprice.Name = "saleprice"
        Me.saleprice.Size = New System.Drawing.Size(142, 30)
        Me.saleprice.TabIndex = 274
        Me.saleprice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(27, 356)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(115, 20)
        Me.Label4.TabIndex = 273
        Me.Label4.Text = "Purchase Rate"
        '
        'purcprice
        '
        Me.purcprice.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.purcprice.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.purcprice.BackColor = System.Drawing.Color.White
        Me.purcprice.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.purcprice.Location = New System.Drawing.Point(153, 350)
        Me.purcprice.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.purcprice.MaxLength = 20
        Me.purcprice.Name = "purcprice"
        Me.purcprice.Size = New System.Drawing.Size(142, 30)
        Me.purcprice.TabIndex = 272
        Me.purcprice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Indigo
        Me.Label15.Location = New System.Drawing.Point(28, 144)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(115, 25)
        Me.Label15.TabIndex = 271
        Me.Label15.Text = "Expirable :"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(335, 311)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(108, 20)
        Me.Label13.TabIndex = 251
        Me.Label13.Text = "Reorder Level"
        '
        'reordlevel
        '
        Me.reordlevel.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.reordlevel.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.reordlevel.BackColor = System.Drawing.Color.White
        Me.reordlevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.reordlevel.Location = New System.Drawing.Point(461, 303)
        Me.reordlevel.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.reordlevel.MaxLength = 20
        Me.reordlevel.Name = "reordlevel"
        Me.reordlevel.Size = New System.Drawing.Size(142, 30)
        Me.reordlevel.TabIndex = 250
        Me.reordlevel.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(326, 394)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(121, 20)
        Me.Label11.TabIndex = 249
        Me.Label11.Text = "Maximum Stock"
        '
        'maxstock
        '
        Me.maxstock.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.maxstock.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.maxstock.BackColor = System.Drawing.Color.White
        Me.maxstock.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.maxstock.Location = New System.Drawing.Point(461, 388)
        Me.maxstock.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.maxstock.MaxLength = 20
        Me.maxstock.Name = "maxstock"
        Me.maxstock.Size = New System.Drawing.Size(142, 30)
        Me.maxstock.TabIndex = 248
        Me.maxstock.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(330, 352)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(117, 20)
        Me.Label12.TabIndex = 244
        Me.Label12.Text = "Minimum Stock"
        '
        'minstock
        '
        Me.minstock.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.minstock.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.minstock.BackColor = System.Drawing.Color.White
        Me.minstock.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.minstock.Location = New System.Drawing.Point(461, 346)
        Me.minstock.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.minstock.MaxLength = 20
        Me.minstock.Name = "minstock"
        Me.minstock.Size = New System.Drawing.Size(142, 30)
        Me.minstock.TabIndex = 243
        Me.minstock.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(96, 97)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(46, 20)
        Me.Label7.TabIndex = 241
        Me.Label7.Text = "Unit :"
        '
        'pkngunit
        '
        Me.pkngunit.BackColor = System.Drawing.SystemColors.Info
        Me.pkngunit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.pkngunit.FormattingEnabled = True
        Me.pkngunit.Location = New System.Drawing.Point(153, 91)
        Me.pkngunit.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.pkngunit.Name = "pkngunit"
        Me.pkngunit.Size = New System.Drawing.Size(170, 28)
        Me.pkngunit.TabIndex = 237
        '
        'catecode
        '
        Me.catecode.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.catecode.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.catecode.BackColor = System.Drawing.SystemColors.Info
        Me.catecode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.catecode.Location = New System.Drawing.Point(520, 433)
        Me.catecode.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.catecode.MaxLength = 20
        Me.catecode.Name = "catecode"
        Me.catecode.ReadOnly = True
        Me.catecode.Size = New System.Drawing.Size(52, 30)
        Me.catecode.TabIndex = 222
        Me.catecode.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(149, 190)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(77, 20)
        Me.Label6.TabIndex = 221
        Me.Label6.Text = "Category:"
        '
        'catedesc
        '
        Me.catedesc.BackColor = System.Drawing.SystemColors.Info
        Me.catedesc.FormattingEnabled = True
        Me.catedesc.Location = New System.Drawing.Point(233, 186)
        Me.catedesc.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.catedesc.Name = "catedesc"
        Me.catedesc.Size = New System.Drawing.Size(210, 28)
        Me.catedesc.TabIndex = 220
        '
        'inactuser
        '
        Me.inactuser.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.inactuser.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.inactuser.BackColor = System.Drawing.Color.White
        Me.inactuser.Enabled = False
        Me.inactuser.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inactuser.ForeColor = System.Drawing.Color.Black
        Me.inactuser.Location = New System.Drawing.Point(114, 522)
        Me.inactuser.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.inactuser.MaxLength = 20
        Me.inactuser.Name = "inactuser"
        Me.inactuser.ReadOnly = True
        Me.inactuser.Size = New System.Drawing.Size(152, 28)
        Me.inactuser.TabIndex = 213
        '
        'inactdttm
        '
        Me.inactdttm.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.inactdttm.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.inactdttm.BackColor = System.Drawing.Color.White
        Me.inactdttm.Enabled = False
        Me.inactdttm.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inactdttm.ForeColor = System.Drawing.Color.Black
        Me.inactdttm.Location = New System.Drawing.Point(276, 522)
        Me.inactdttm.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.inactdttm.MaxLength = 20
        Me.inactdttm.Name = "inactdttm"
        Me.inactdttm.ReadOnly = True
        Me.inactdttm.Size = New System.Drawing.Size(150, 28)
        Me.inactdttm.TabIndex = 212
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(51, 14)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(91, 20)
        Me.Label3.TabIndex = 201
        Me.Label3.Text = "Item Code :"
        '
        'itemcode
        '
        Me.itemcode.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.itemcode.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.itemcode.BackColor = System.Drawing.Color.Lavender
        Me.itemcode.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.itemcode.ForeColor = System.Drawing.Color.Black
        Me.itemcode.Location = New System.Drawing.Point(153, 11)
        Me.itemcode.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.itemcode.MaxLength = 0
        Me.itemcode.Name = "itemcode"
        Me.itemcode.ReadOnly = True
        Me.itemcode.Size = New System.Drawing.Size(170, 28)
        Me.itemcode.TabIndex = 200
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(40, 316)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(96, 20)
        Me.Label10.TabIndex = 197
        Me.Label10.Text = "Sales Tax %"
        '
        'staxpct
        '
        Me.staxpct.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.staxpct.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.staxpct.BackColor = System.Drawing.Color.White
        Me.staxpct.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.staxpct.Location = New System.Drawing.Point(153, 310)
        Me.staxpct.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.staxpct.MaxLength = 20
        Me.staxpct.Name = "staxpct"
        Me.staxpct.Size = New System.Drawing.Size(142, 30)
        Me.staxpct.TabIndex = 196
        Me.staxpct.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Inactive
        '
        Me.Inactive.AutoSize = True
        Me.Inactive.Enabled = False
        Me.Inactive.Location = New System.Drawing.Point(22, 526)
        Me.Inactive.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Inactive.Name = "Inactive"
        Me.Inactive.Size = New System.Drawing.Size(90, 24)
        Me.Inactive.TabIndex = 131
        Me.Inactive.Text = "Inactive"
        Me.Inactive.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(45, 57)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(97, 20)
        Me.Label5.TabIndex = 50
        Me.Label5.Text = "Description :"
        '
        'itemdesc
        '
        Me.itemdesc.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.itemdesc.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.itemdesc.BackColor = System.Drawing.Color.White
        Me.itemdesc.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.itemdesc.ForeColor = System.Drawing.Color.Black
        Me.itemdesc.Location = New System.Drawing.Point(153, 52)
        Me.itemdesc.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.itemdesc.MaxLength = 100
        Me.itemdesc.Name = "itemdesc"
        Me.itemdesc.ReadOnly = True
        Me.itemdesc.Size = New System.Drawing.Size(455, 28)
        Me.itemdesc.TabIndex = 12
        '
        'icitems
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Lavender
        Me.ClientSize = New System.Drawing.Size(1203, 685)
        Me.Controls.Add(Me.Cntr)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.MenuStrip)
        Me.HelpButton = True
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "icitems"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Chart of Items"
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.GridFind, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Cntr.ResumeLayout(False)
        Me.Cntr.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportToExcelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportToPDFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintPreviewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintToPrinterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ctrlcode As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ctrldesc As System.Windows.Forms.ComboBox
    Friend WithEvents findbrand As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents finditem As System.Windows.Forms.TextBox
    Friend WithEvents Find_Now As System.Windows.Forms.Button
    Friend WithEvents FindStr As System.Windows.Forms.TextBox
    Friend WithEvents GridFind As System.Windows.Forms.DataGridView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmdExt As System.Windows.Forms.Button
    Friend WithEvents cmdRev As System.Windows.Forms.Button
    Friend WithEvents cmdDel As System.Windows.Forms.Button
    Friend WithEvents cmdEdt As System.Windows.Forms.Button
    Friend WithEvents cmdNew As System.Windows.Forms.Button
    Friend WithEvents cmdSav As System.Windows.Forms.Button
    Friend WithEvents Cntr As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Inactive As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents itemdesc As System.Windows.Forms.TextBox
    Friend WithEvents itemcode As System.Windows.Forms.TextBox
    Friend WithEvents inactuser As System.Windows.Forms.TextBox
    Friend WithEvents inactdttm As System.Windows.Forms.TextBox
    Friend WithEvents catecode As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents catedesc As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents pkngunit As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents staxpct As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents minstock As System.Windows.Forms.TextBox
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents reordlevel As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents maxstock As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents saleprice As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents purcprice As System.Windows.Forms.TextBox
    Friend WithEvents brandcode As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents branddesc As System.Windows.Forms.ComboBox
    Friend WithEvents findcategory As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents expirable As System.Windows.Forms.CheckBox

End Class

Namespace Fin
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrebaciCloud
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
        Me.components = New System.ComponentModel.Container
        Dim Style1 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style
        Dim Style2 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style
        Dim Style3 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style
        Dim Style4 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style
        Dim Style5 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style
        Dim Style6 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style
        Dim Style7 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style
        Dim Style8 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrebaciCloud))
        Dim Style9 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style
        Dim Style10 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style
        Dim Style11 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style
        Dim Style12 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style
        Dim Style13 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style
        Me.Button1 = New System.Windows.Forms.Button
        Me.C1TrueDBGrid2 = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblUk = New System.Windows.Forms.Label
        Me.btnPrebaci = New System.Windows.Forms.Button
        Me.btnPrebaciRed = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblTip = New System.Windows.Forms.Label
        Me.lblGodina = New System.Windows.Forms.Label
        Me.lblModul = New System.Windows.Forms.Label
        Me.lblFirma = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblImeBaze = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblProgres = New System.Windows.Forms.Label
        Me.cmdBrisiOzn = New BHBut.BouncingHoverButton
        Me.cmdOznSve = New BHBut.BouncingHoverButton
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.dsFirme = New System.Data.DataSet
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblOznUk = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.lblProstor = New System.Windows.Forms.Label
        Me.dsDataset = New System.Data.DataSet
        Me.lblStatus = New System.Windows.Forms.Label
        CType(Me.C1TrueDBGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.dsFirme, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dsDataset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(12, 24)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(199, 23)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Učitaj lokalne baze podataka"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'C1TrueDBGrid2
        '
        Me.C1TrueDBGrid2.AllowColSelect = False
        Me.C1TrueDBGrid2.AllowRowSelect = False
        Me.C1TrueDBGrid2.AllowRowSizing = C1.Win.C1TrueDBGrid.RowSizingEnum.None
        Me.C1TrueDBGrid2.AllowSort = False
        Me.C1TrueDBGrid2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.C1TrueDBGrid2.CaptionHeight = 17
        Me.C1TrueDBGrid2.CaptionStyle = Style1
        Me.C1TrueDBGrid2.CollapseColor = System.Drawing.Color.Black
        Me.C1TrueDBGrid2.EditorStyle = Style2
        Me.C1TrueDBGrid2.EmptyRows = True
        Me.C1TrueDBGrid2.EvenRowStyle = Style3
        Me.C1TrueDBGrid2.ExpandColor = System.Drawing.Color.Black
        Me.C1TrueDBGrid2.ExtendRightColumn = True
        Me.C1TrueDBGrid2.FilterBarStyle = Style4
        Me.C1TrueDBGrid2.FooterStyle = Style5
        Me.C1TrueDBGrid2.GroupByCaption = "Drag a column header here to group by that column"
        Me.C1TrueDBGrid2.GroupStyle = Style6
        Me.C1TrueDBGrid2.HeadingStyle = Style7
        Me.C1TrueDBGrid2.HighLightRowStyle = Style8
        Me.C1TrueDBGrid2.Images.Add(CType(resources.GetObject("C1TrueDBGrid2.Images"), System.Drawing.Image))
        Me.C1TrueDBGrid2.InactiveStyle = Style9
        Me.C1TrueDBGrid2.Location = New System.Drawing.Point(12, 78)
        Me.C1TrueDBGrid2.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.SolidCellBorder
        Me.C1TrueDBGrid2.Name = "C1TrueDBGrid2"
        Me.C1TrueDBGrid2.OddRowStyle = Style10
        Me.C1TrueDBGrid2.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.C1TrueDBGrid2.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.C1TrueDBGrid2.PreviewInfo.ZoomFactor = 75
        Me.C1TrueDBGrid2.PrintInfo.PageSettings = CType(resources.GetObject("C1TrueDBGrid2.PrintInfo.PageSettings"), System.Drawing.Printing.PageSettings)
        Me.C1TrueDBGrid2.PrintInfo.ShowOptionsDialog = False
        Me.C1TrueDBGrid2.RecordSelectorStyle = Style11
        Me.C1TrueDBGrid2.RecordSelectorWidth = 17
        Me.C1TrueDBGrid2.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.C1TrueDBGrid2.RowDivider.Style = C1.Win.C1TrueDBGrid.LineStyleEnum.[Single]
        Me.C1TrueDBGrid2.RowHeight = 15
        Me.C1TrueDBGrid2.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.C1TrueDBGrid2.SelectedStyle = Style12
        Me.C1TrueDBGrid2.Size = New System.Drawing.Size(689, 309)
        Me.C1TrueDBGrid2.Style = Style13
        Me.C1TrueDBGrid2.TabIndex = 3
        Me.C1TrueDBGrid2.Text = "C1TrueDBGrid2"
        Me.C1TrueDBGrid2.PropBag = resources.GetString("C1TrueDBGrid2.PropBag")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 396)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(87, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Ukupno veličina:"
        '
        'lblUk
        '
        Me.lblUk.ForeColor = System.Drawing.Color.Blue
        Me.lblUk.Location = New System.Drawing.Point(119, 396)
        Me.lblUk.Name = "lblUk"
        Me.lblUk.Size = New System.Drawing.Size(69, 13)
        Me.lblUk.TabIndex = 5
        Me.lblUk.Text = "lblUk"
        Me.lblUk.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnPrebaci
        '
        Me.btnPrebaci.Location = New System.Drawing.Point(552, 442)
        Me.btnPrebaci.Name = "btnPrebaci"
        Me.btnPrebaci.Size = New System.Drawing.Size(149, 23)
        Me.btnPrebaci.TabIndex = 6
        Me.btnPrebaci.Text = "Prebaci sve označene"
        Me.btnPrebaci.UseVisualStyleBackColor = True
        '
        'btnPrebaciRed
        '
        Me.btnPrebaciRed.Location = New System.Drawing.Point(552, 415)
        Me.btnPrebaciRed.Name = "btnPrebaciRed"
        Me.btnPrebaciRed.Size = New System.Drawing.Size(149, 23)
        Me.btnPrebaciRed.TabIndex = 7
        Me.btnPrebaciRed.Text = "Prebaci redak"
        Me.btnPrebaciRed.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblTip)
        Me.Panel1.Controls.Add(Me.lblGodina)
        Me.Panel1.Controls.Add(Me.lblModul)
        Me.Panel1.Controls.Add(Me.lblFirma)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.lblImeBaze)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Location = New System.Drawing.Point(265, 393)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(250, 96)
        Me.Panel1.TabIndex = 8
        '
        'lblTip
        '
        Me.lblTip.ForeColor = System.Drawing.Color.Blue
        Me.lblTip.Location = New System.Drawing.Point(72, 66)
        Me.lblTip.Name = "lblTip"
        Me.lblTip.Size = New System.Drawing.Size(175, 13)
        Me.lblTip.TabIndex = 14
        Me.lblTip.Text = "lblTip"
        '
        'lblGodina
        '
        Me.lblGodina.ForeColor = System.Drawing.Color.Blue
        Me.lblGodina.Location = New System.Drawing.Point(72, 50)
        Me.lblGodina.Name = "lblGodina"
        Me.lblGodina.Size = New System.Drawing.Size(175, 13)
        Me.lblGodina.TabIndex = 13
        Me.lblGodina.Text = "lblGodina"
        '
        'lblModul
        '
        Me.lblModul.ForeColor = System.Drawing.Color.Blue
        Me.lblModul.Location = New System.Drawing.Point(72, 34)
        Me.lblModul.Name = "lblModul"
        Me.lblModul.Size = New System.Drawing.Size(175, 13)
        Me.lblModul.TabIndex = 12
        Me.lblModul.Text = "lblModul"
        '
        'lblFirma
        '
        Me.lblFirma.ForeColor = System.Drawing.Color.Blue
        Me.lblFirma.Location = New System.Drawing.Point(72, 18)
        Me.lblFirma.Name = "lblFirma"
        Me.lblFirma.Size = New System.Drawing.Size(175, 13)
        Me.lblFirma.TabIndex = 11
        Me.lblFirma.Text = "lblFirma"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 66)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(25, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Tip:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 50)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(44, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Godina:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 34)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(39, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Modul:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 18)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Firma:"
        '
        'lblImeBaze
        '
        Me.lblImeBaze.ForeColor = System.Drawing.Color.Blue
        Me.lblImeBaze.Location = New System.Drawing.Point(72, 3)
        Me.lblImeBaze.Name = "lblImeBaze"
        Me.lblImeBaze.Size = New System.Drawing.Size(175, 13)
        Me.lblImeBaze.TabIndex = 6
        Me.lblImeBaze.Text = "lblImeBaze"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Ime baze:"
        '
        'lblProgres
        '
        Me.lblProgres.ForeColor = System.Drawing.Color.Blue
        Me.lblProgres.Location = New System.Drawing.Point(217, 29)
        Me.lblProgres.Name = "lblProgres"
        Me.lblProgres.Size = New System.Drawing.Size(93, 13)
        Me.lblProgres.TabIndex = 9
        Me.lblProgres.Text = "Label2"
        Me.lblProgres.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmdBrisiOzn
        '
        Me.cmdBrisiOzn.BackColor1 = System.Drawing.SystemColors.Control
        Me.cmdBrisiOzn.BackColor2 = System.Drawing.SystemColors.ControlDark
        Me.cmdBrisiOzn.BorderHover = True
        Me.cmdBrisiOzn.BorderHoverColor = System.Drawing.SystemColors.ControlText
        Me.cmdBrisiOzn.BorderNormalColor = System.Drawing.Color.DarkGray
        Me.cmdBrisiOzn.ClickColor1 = System.Drawing.SystemColors.Highlight
        Me.cmdBrisiOzn.ClickColor2 = System.Drawing.SystemColors.Window
        Me.cmdBrisiOzn.DrawBorder = True
        Me.cmdBrisiOzn.FlatStyle = BHBut.BouncingHoverButton.FltStyle.Standard
        Me.cmdBrisiOzn.HoverColor1 = System.Drawing.SystemColors.Window
        Me.cmdBrisiOzn.HoverColor2 = System.Drawing.Color.SteelBlue
        Me.cmdBrisiOzn.HoverForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBrisiOzn.Image = CType(resources.GetObject("cmdBrisiOzn.Image"), System.Drawing.Image)
        Me.cmdBrisiOzn.Location = New System.Drawing.Point(683, 391)
        Me.cmdBrisiOzn.Name = "cmdBrisiOzn"
        Me.cmdBrisiOzn.Size = New System.Drawing.Size(18, 18)
        Me.cmdBrisiOzn.TabIndex = 17
        Me.ToolTip1.SetToolTip(Me.cmdBrisiOzn, "Briši oznake")
        '
        'cmdOznSve
        '
        Me.cmdOznSve.BackColor1 = System.Drawing.SystemColors.Control
        Me.cmdOznSve.BackColor2 = System.Drawing.SystemColors.ControlDark
        Me.cmdOznSve.BorderHover = True
        Me.cmdOznSve.BorderHoverColor = System.Drawing.SystemColors.ControlText
        Me.cmdOznSve.BorderNormalColor = System.Drawing.Color.DarkGray
        Me.cmdOznSve.ClickColor1 = System.Drawing.SystemColors.Highlight
        Me.cmdOznSve.ClickColor2 = System.Drawing.SystemColors.Window
        Me.cmdOznSve.DrawBorder = True
        Me.cmdOznSve.FlatStyle = BHBut.BouncingHoverButton.FltStyle.Standard
        Me.cmdOznSve.HoverColor1 = System.Drawing.SystemColors.Window
        Me.cmdOznSve.HoverColor2 = System.Drawing.Color.SteelBlue
        Me.cmdOznSve.HoverForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOznSve.Image = CType(resources.GetObject("cmdOznSve.Image"), System.Drawing.Image)
        Me.cmdOznSve.Location = New System.Drawing.Point(660, 391)
        Me.cmdOznSve.Name = "cmdOznSve"
        Me.cmdOznSve.Size = New System.Drawing.Size(18, 18)
        Me.cmdOznSve.TabIndex = 16
        Me.ToolTip1.SetToolTip(Me.cmdOznSve, "Označi sve")
        '
        'dsFirme
        '
        Me.dsFirme.DataSetName = "dsFirme"
        Me.dsFirme.Locale = New System.Globalization.CultureInfo("hr-HR")
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 62)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(231, 13)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "Lista vaših lokalnih SQL Server baza podataka:"
        '
        'lblOznUk
        '
        Me.lblOznUk.ForeColor = System.Drawing.Color.Blue
        Me.lblOznUk.Location = New System.Drawing.Point(119, 411)
        Me.lblOznUk.Name = "lblOznUk"
        Me.lblOznUk.Size = New System.Drawing.Size(69, 13)
        Me.lblOznUk.TabIndex = 20
        Me.lblOznUk.Text = "lblOznUk"
        Me.lblOznUk.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 411)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(98, 13)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "Označena veličina:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 428)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(109, 13)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "Raspoloživo prostora "
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(14, 441)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(91, 13)
        Me.Label10.TabIndex = 22
        Me.Label10.Text = "na vašem cloudu:"
        '
        'lblProstor
        '
        Me.lblProstor.ForeColor = System.Drawing.Color.Blue
        Me.lblProstor.Location = New System.Drawing.Point(117, 432)
        Me.lblProstor.Name = "lblProstor"
        Me.lblProstor.Size = New System.Drawing.Size(69, 13)
        Me.lblProstor.TabIndex = 23
        Me.lblProstor.Text = "lblProstor"
        Me.lblProstor.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'dsDataset
        '
        Me.dsDataset.DataSetName = "dsDataset"
        Me.dsDataset.Locale = New System.Globalization.CultureInfo("hr-HR")
        '
        'lblStatus
        '
        Me.lblStatus.Location = New System.Drawing.Point(15, 468)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(500, 13)
        Me.lblStatus.TabIndex = 31
        Me.lblStatus.Text = "lblStatus"
        '
        'frmPrebaciCloud
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(713, 499)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.lblProstor)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.lblOznUk)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.cmdBrisiOzn)
        Me.Controls.Add(Me.cmdOznSve)
        Me.Controls.Add(Me.lblProgres)
        Me.Controls.Add(Me.btnPrebaciRed)
        Me.Controls.Add(Me.btnPrebaci)
        Me.Controls.Add(Me.lblUk)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.C1TrueDBGrid2)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPrebaciCloud"
        Me.Text = "Prebacivanje lokalnih SQL Server baza podataka na CLOUD"
        CType(Me.C1TrueDBGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dsFirme, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dsDataset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents C1TrueDBGrid2 As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblUk As System.Windows.Forms.Label
    Friend WithEvents btnPrebaci As System.Windows.Forms.Button
    Friend WithEvents btnPrebaciRed As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblProgres As System.Windows.Forms.Label
    Friend WithEvents cmdBrisiOzn As BHBut.BouncingHoverButton
    Friend WithEvents cmdOznSve As BHBut.BouncingHoverButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents dsFirme As System.Data.DataSet
    Friend WithEvents lblImeBaze As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblTip As System.Windows.Forms.Label
    Friend WithEvents lblGodina As System.Windows.Forms.Label
    Friend WithEvents lblModul As System.Windows.Forms.Label
    Friend WithEvents lblFirma As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblOznUk As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblProstor As System.Windows.Forms.Label
    Friend WithEvents dsDataset As System.Data.DataSet
    Friend WithEvents lblStatus As System.Windows.Forms.Label
End Class
End Namespace

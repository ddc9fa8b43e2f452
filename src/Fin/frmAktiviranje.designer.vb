Namespace Fin
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAktiviranje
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAktiviranje))
        Me.pnlPanel0 = New System.Windows.Forms.Panel
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.button1 = New BHBut.BouncingHoverButton
        Me.button2 = New BHBut.BouncingHoverButton
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.btnAktiviraj = New System.Windows.Forms.Button
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtAktCode = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.pnlHeader = New System.Windows.Forms.Panel
        Me.hclose = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.pnlPanel0.SuspendLayout()
        Me.pnlHeader.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlPanel0
        '
        Me.pnlPanel0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlPanel0.Controls.Add(Me.Label19)
        Me.pnlPanel0.Controls.Add(Me.Label18)
        Me.pnlPanel0.Controls.Add(Me.button1)
        Me.pnlPanel0.Controls.Add(Me.button2)
        Me.pnlPanel0.Controls.Add(Me.Label14)
        Me.pnlPanel0.Controls.Add(Me.Label15)
        Me.pnlPanel0.Controls.Add(Me.Label16)
        Me.pnlPanel0.Controls.Add(Me.Label17)
        Me.pnlPanel0.Controls.Add(Me.Label12)
        Me.pnlPanel0.Controls.Add(Me.Label10)
        Me.pnlPanel0.Controls.Add(Me.Label9)
        Me.pnlPanel0.Controls.Add(Me.Label11)
        Me.pnlPanel0.Controls.Add(Me.btnAktiviraj)
        Me.pnlPanel0.Controls.Add(Me.TextBox1)
        Me.pnlPanel0.Controls.Add(Me.Label8)
        Me.pnlPanel0.Controls.Add(Me.txtAktCode)
        Me.pnlPanel0.Controls.Add(Me.Label7)
        Me.pnlPanel0.Controls.Add(Me.Label6)
        Me.pnlPanel0.Controls.Add(Me.Label4)
        Me.pnlPanel0.Controls.Add(Me.Label3)
        Me.pnlPanel0.Controls.Add(Me.Label2)
        Me.pnlPanel0.Controls.Add(Me.Label1)
        Me.pnlPanel0.Location = New System.Drawing.Point(3, 35)
        Me.pnlPanel0.Name = "pnlPanel0"
        Me.pnlPanel0.Size = New System.Drawing.Size(340, 381)
        Me.pnlPanel0.TabIndex = 0
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(17, 345)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(289, 14)
        Me.Label19.TabIndex = 147
        Me.Label19.Text = "od brisanja baza podataka ili gubitka licence."
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(16, 331)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(306, 14)
        Me.Label18.TabIndex = 146
        Me.Label18.Text = "Cloud kontrolira svaku prijavu i rad korisnika i postoji opasnost"
        '
        'button1
        '
        Me.button1.BackColor1 = System.Drawing.SystemColors.Control
        Me.button1.BackColor2 = System.Drawing.SystemColors.ControlDark
        Me.button1.BorderHover = True
        Me.button1.BorderHoverColor = System.Drawing.SystemColors.ControlText
        Me.button1.BorderNormalColor = System.Drawing.SystemColors.ActiveBorder
        Me.button1.ClickColor1 = System.Drawing.SystemColors.Highlight
        Me.button1.ClickColor2 = System.Drawing.SystemColors.Window
        Me.button1.DrawBorder = True
        Me.button1.FlatStyle = BHBut.BouncingHoverButton.FltStyle.Style1
        Me.button1.HoverColor1 = System.Drawing.SystemColors.Window
        Me.button1.HoverColor2 = System.Drawing.Color.SteelBlue
        Me.button1.HoverForeColor = System.Drawing.SystemColors.ControlText
        Me.button1.Image = CType(resources.GetObject("button1.Image"), System.Drawing.Image)
        Me.button1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.button1.Location = New System.Drawing.Point(186, 241)
        Me.button1.Name = "button1"
        Me.button1.Size = New System.Drawing.Size(119, 24)
        Me.button1.TabIndex = 144
        Me.button1.Text = "Nastavi"
        '
        'button2
        '
        Me.button2.BackColor1 = System.Drawing.SystemColors.Control
        Me.button2.BackColor2 = System.Drawing.SystemColors.ControlDark
        Me.button2.BorderHoverColor = System.Drawing.SystemColors.Highlight
        Me.button2.BorderNormalColor = System.Drawing.SystemColors.ControlDark
        Me.button2.ClickColor1 = System.Drawing.SystemColors.Highlight
        Me.button2.ClickColor2 = System.Drawing.SystemColors.Window
        Me.button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.button2.FlatStyle = BHBut.BouncingHoverButton.FltStyle.Style1
        Me.button2.HoverColor1 = System.Drawing.SystemColors.Window
        Me.button2.HoverColor2 = System.Drawing.SystemColors.Highlight
        Me.button2.HoverForeColor = System.Drawing.SystemColors.ControlText
        Me.button2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.button2.Location = New System.Drawing.Point(20, 241)
        Me.button2.Name = "button2"
        Me.button2.Size = New System.Drawing.Size(119, 24)
        Me.button2.TabIndex = 145
        Me.button2.Text = "Izlaz"
        Me.button2.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(18, 308)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(225, 14)
        Me.Label14.TabIndex = 20
        Me.Label14.Text = "dulje od 15 dana."
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(18, 295)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(295, 19)
        Me.Label15.TabIndex = 19
        Me.Label15.Text = "Nordaza ne savjetuje da s neaktiviranim programom radite"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(17, 282)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(295, 19)
        Me.Label16.TabIndex = 18
        Me.Label16.Text = "Privremeno možete nastaviti rad i s neaktiviranim programom."
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Label17.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label17.Location = New System.Drawing.Point(21, 272)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(284, 1)
        Me.Label17.TabIndex = 17
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(20, 215)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(225, 19)
        Me.Label12.TabIndex = 15
        Me.Label12.Text = "eventualno imate u mreži."
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(19, 202)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(295, 19)
        Me.Label10.TabIndex = 14
        Me.Label10.Text = "pošalje aktivacijski kod za svaki od kompjutera koje"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(18, 189)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(295, 19)
        Me.Label9.TabIndex = 13
        Me.Label9.Text = "Zatražite od provajdera da Vam iz broja kompjutera izračuna i "
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Label11.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label11.Location = New System.Drawing.Point(22, 179)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(284, 1)
        Me.Label11.TabIndex = 12
        '
        'btnAktiviraj
        '
        Me.btnAktiviraj.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAktiviraj.Location = New System.Drawing.Point(244, 146)
        Me.btnAktiviraj.Name = "btnAktiviraj"
        Me.btnAktiviraj.Size = New System.Drawing.Size(61, 21)
        Me.btnAktiviraj.TabIndex = 11
        Me.btnAktiviraj.Text = "&Aktiviraj >"
        Me.btnAktiviraj.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(145, 147)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(64, 20)
        Me.TextBox1.TabIndex = 0
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(19, 150)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(120, 19)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "Upišite aktivacijski kod:"
        '
        'txtAktCode
        '
        Me.txtAktCode.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtAktCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAktCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtAktCode.Location = New System.Drawing.Point(145, 125)
        Me.txtAktCode.Name = "txtAktCode"
        Me.txtAktCode.Size = New System.Drawing.Size(100, 20)
        Me.txtAktCode.TabIndex = 8
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(19, 127)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(120, 19)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Broj Vašeg kompjutera:"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(19, 94)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(295, 19)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "šifrom za aktiviranje. Aktivacija je trajna."
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(19, 78)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(295, 19)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "pokreće prvi puta, Nordaza programi se moraju aktivirati šifrom za aktiviranje"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(19, 63)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(295, 19)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Na svakom kompjuteru na kojem se CLOUD verzija Nordaza"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(19, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(295, 19)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Nordaza programi na ovom kompjuteru nisu aktivirani."
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DarkRed
        Me.Label1.Location = New System.Drawing.Point(16, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(113, 17)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "UPOZORENJE"
        '
        'pnlHeader
        '
        Me.pnlHeader.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.pnlHeader.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlHeader.Controls.Add(Me.hclose)
        Me.pnlHeader.Controls.Add(Me.Label5)
        Me.pnlHeader.Location = New System.Drawing.Point(9, 422)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(309, 33)
        Me.pnlHeader.TabIndex = 306
        '
        'hclose
        '
        Me.hclose.BackColor = System.Drawing.Color.LightGray
        Me.hclose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.hclose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.hclose.Location = New System.Drawing.Point(284, 4)
        Me.hclose.Name = "hclose"
        Me.hclose.Size = New System.Drawing.Size(23, 21)
        Me.hclose.TabIndex = 1
        Me.hclose.Text = "X"
        Me.hclose.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label5.Location = New System.Drawing.Point(7, 7)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(67, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Aktiviranje"
        '
        'frmAktiviranje
        '
        Me.AcceptButton = Me.button1
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.button2
        Me.ClientSize = New System.Drawing.Size(330, 493)
        Me.Controls.Add(Me.pnlHeader)
        Me.Controls.Add(Me.pnlPanel0)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAktiviranje"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Aktiviranje"
        Me.pnlPanel0.ResumeLayout(False)
        Me.pnlPanel0.PerformLayout()
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlPanel0 As System.Windows.Forms.Panel
    Friend WithEvents pnlHeader As System.Windows.Forms.Panel
    Friend WithEvents hclose As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtAktCode As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnAktiviraj As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents button1 As BHBut.BouncingHoverButton
    Friend WithEvents button2 As BHBut.BouncingHoverButton
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
End Class
End Namespace

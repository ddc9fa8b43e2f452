namespace Sai_Animation_Assistant_2
{
    partial class Form1
    {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(Form1));
            this.toolStrip1 = new System.Windows.Forms.ToolStrip();
            this.toolStripDropDownButton1 = new System.Windows.Forms.ToolStripDropDownButton();
            this.setSourceFolderToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.exportGifToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.exportGifToToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.reportABugToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.closeToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.toolStripSeparator1 = new System.Windows.Forms.ToolStripSeparator();
            this.toolStripButtonHelp = new System.Windows.Forms.ToolStripButton();
            this.toolStripSeparator3 = new System.Windows.Forms.ToolStripSeparator();
            this.toolStripLabel1 = new System.Windows.Forms.ToolStripLabel();
            this.textBoxFPS = new System.Windows.Forms.ToolStripTextBox();
            this.toolStripSeparator4 = new System.Windows.Forms.ToolStripSeparator();
            this.ButtonStartStop = new System.Windows.Forms.ToolStripButton();
            this.toolStripSeparator5 = new System.Windows.Forms.ToolStripSeparator();
            this.ButtonRegress = new System.Windows.Forms.ToolStripButton();
            this.ButtonProgress = new System.Windows.Forms.ToolStripButton();
            this.toolStripSeparator6 = new System.Windows.Forms.ToolStripSeparator();
            this.toolStripLabel3 = new System.Windows.Forms.ToolStripLabel();
            this.TextBoxFileExt = new System.Windows.Forms.ToolStripTextBox();
            this.toolStripButtonRefresh = new System.Windows.Forms.ToolStripButton();
            this.toolStripButtonAutoRefresh = new System.Windows.Forms.ToolStripButton();
            this.pictureBoxMain = new System.Windows.Forms.PictureBox();
            this.toolStrip2 = new System.Windows.Forms.ToolStrip();
            this.toolStripLabelFN = new System.Windows.Forms.ToolStripLabel();
            this.toolStrip1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBoxMain)).BeginInit();
            this.toolStrip2.SuspendLayout();
            this.SuspendLayout();
            // 
            // toolStrip1
            // 
            this.toolStrip1.Dock = System.Windows.Forms.DockStyle.None;
            this.toolStrip1.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.toolStripDropDownButton1,
            this.toolStripSeparator1,
            this.toolStripButtonHelp,
            this.toolStripSeparator3,
            this.toolStripLabel1,
            this.textBoxFPS,
            this.toolStripSeparator4,
            this.ButtonStartStop,
            this.toolStripSeparator5,
            this.ButtonRegress,
            this.ButtonProgress,
            this.toolStripSeparator6,
            this.toolStripLabel3,
            this.TextBoxFileExt,
            this.toolStripButtonRefresh,
            this.toolStripButtonAutoRefresh});
            this.toolStrip1.Location = new System.Drawing.Point(0, 0);
            this.toolStrip1.Name = "toolStrip1";
            this.toolStrip1.Size = new System.Drawing.Size(455, 25);
            this.toolStrip1.TabIndex = 0;
            this.toolStrip1.Text = "toolStrip1";
            // 
            // toolStripDropDownButton1
            // 
            this.toolStripDropDownButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text;
            this.toolStripDropDownButton1.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.setSourceFolderToolStripMenuItem,
            this.exportGifToolStripMenuItem,
            this.exportGifToToolStripMenuItem,
            this.reportABugToolStripMenuItem,
            this.closeToolStripMenuItem});
            this.toolStripDropDownButton1.Image = ((System.Drawing.Image)(resources.GetObject("toolStripDropDownButton1.Image")));
            this.toolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.toolStripDropDownButton1.Name = "toolStripDropDownButton1";
            this.toolStripDropDownButton1.Size = new System.Drawing.Size(38, 22);
            this.toolStripDropDownButton1.Text = "File";
            // 
            // setSourceFolderToolStripMenuItem
            // 
            this.setSourceFolderToolStripMenuItem.Name = "setSourceFolderToolStripMenuItem";
            this.setSourceFolderToolStripMenuItem.Size = new System.Drawing.Size(165, 22);
            this.setSourceFolderToolStripMenuItem.Text = "Set Source Folder";
            this.setSourceFolderToolStripMenuItem.Click += new System.EventHandler(this.setSourceFolderToolStripMenuItem_Click);
            // 
            // exportGifToolStripMenuItem
            // 
            this.exportGifToolStripMenuItem.Name = "exportGifToolStripMenuItem";
            this.exportGifToolStripMenuItem.Size = new System.Drawing.Size(165, 22);
            this.exportGifToolStripMenuItem.Text = "Export Gif";
            this.exportGifToolStripMenuItem.Click += new System.EventHandler(this.exportGifToolStripMenuItem_Click);
            // 
            // exportGifToToolStripMenuItem
            // 
            this.exportGifToToolStripMenuItem.Name = "exportGifToToolStripMenuItem";
            this.exportGifToToolStripMenuItem.Size = new System.Drawing.Size(165, 22);
            this.exportGifToToolStripMenuItem.Text = "Export Gif To...";
            this.exportGifToToolStripMenuItem.Click += new System.EventHandler(this.exportGifToToolStripMenuItem_Click);
            // 
            // reportABugToolStripMenuItem
            // 
            this.reportABugToolStripMenuItem.Name = "reportABugToolStripMenuItem";
            this.reportABugToolStripMenuItem.Size = new System.Drawing.Size(165, 22);
            this.reportABugToolStripMenuItem.Text = "Report a Bug";
            this.reportABugToolStripMenuItem.Click += new System.EventHandler(this.reportABugToolStripMenuItem_Click);
            // 
            // closeToolStripMenuItem
            // 
            this.closeToolStripMenuItem.Name = "closeToolStripMenuItem";
            this.closeToolStripMenuItem.Size = new System.Drawing.Size(165, 22);
            this.closeToolStripMenuItem.Text = "Close";
            this.closeToolStripMenuItem.Click += new System.EventHandler(this.closeToolStripMenuItem_Click);
            // 
            // toolStripSeparator1
            // 
            this.toolStripSeparator1.Name = "toolStripSeparator1";
            this.toolStripSeparator1.Size = new System.Drawing.Size(6, 25);
            // 
            // toolStripButtonHelp
            // 
            this.toolStripButtonHelp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text;
            this.toolStripButtonHelp.Image = ((System.Drawing.Image)(resources.GetObject("toolStripButtonHelp.Image")));
            this.toolStripButtonHelp.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.toolStripButtonHelp.Name = "toolStripButtonHelp";
            this.toolStripButtonHelp.Size = new System.Drawing.Size(36, 22);
            this.toolStripButtonHelp.Text = "Help";
            this.toolStripButtonHelp.Click += new System.EventHandler(this.toolStripButtonHelp_Click);
            // 
            // toolStripSeparator3
            // 
            this.toolStripSeparator3.Name = "toolStripSeparator3";
            this.toolStripSeparator3.Size = new System.Drawing.Size(6, 25);
            // 
            // toolStripLabel1
            // 
            this.toolStripLabel1.Name = "toolStripLabel1";
            this.toolStripLabel1.Size = new System.Drawing.Size(29, 22);
            this.toolStripLabel1.Text = "FPS:";
            // 
            // textBoxFPS
            // 
            this.textBoxFPS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.textBoxFPS.Name = "textBoxFPS";
            this.textBoxFPS.Size = new System.Drawing.Size(25, 25);
            this.textBoxFPS.Text = "1";
            this.textBoxFPS.TextChanged += new System.EventHandler(this.textBoxFPS_TextChanged);
            // 
            // toolStripSeparator4
            // 
            this.toolStripSeparator4.Name = "toolStripSeparator4";
            this.toolStripSeparator4.Size = new System.Drawing.Size(6, 25);
            // 
            // ButtonStartStop
            // 
            this.ButtonStartStop.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.ButtonStartStop.Image = ((System.Drawing.Image)(resources.GetObject("ButtonStartStop.Image")));
            this.ButtonStartStop.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.ButtonStartStop.Name = "ButtonStartStop";
            this.ButtonStartStop.Size = new System.Drawing.Size(23, 22);
            this.ButtonStartStop.Tag = "0";
            this.ButtonStartStop.Text = "Start";
            this.ButtonStartStop.Click += new System.EventHandler(this.ButtonStartStop_Click);
            // 
            // toolStripSeparator5
            // 
            this.toolStripSeparator5.Name = "toolStripSeparator5";
            this.toolStripSeparator5.Size = new System.Drawing.Size(6, 25);
            // 
            // ButtonRegress
            // 
            this.ButtonRegress.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.ButtonRegress.Image = ((System.Drawing.Image)(resources.GetObject("ButtonRegress.Image")));
            this.ButtonRegress.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.ButtonRegress.Name = "ButtonRegress";
            this.ButtonRegress.Size = new System.Drawing.Size(23, 22);
            this.ButtonRegress.Text = "Regress";
            this.ButtonRegress.Click += new System.EventHandler(this.ButtonRegress_Click);
            // 
            // ButtonProgress
            // 
            this.ButtonProgress.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.ButtonProgress.Image = ((System.Drawing.Image)(resources.GetObject("ButtonProgress.Image")));
            this.ButtonProgress.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.ButtonProgress.Name = "ButtonProgress";
            this.ButtonProgress.Size = new System.Drawing.Size(23, 22);
            this.ButtonProgress.Text = "Progress";
            this.ButtonProgress.Click += new System.EventHandler(this.ButtonProgress_Click);
            // 
            // toolStripSeparator6
            // 
            this.toolStripSeparator6.Name = "toolStripSeparator6";
            this.toolStripSeparator6.Size = new System.Drawing.Size(6, 25);
            // 
            // toolStripLabel3
            // 
            this.toolStripLabel3.Name = "toolStripLabel3";
            this.toolStripLabel3.Size = new System.Drawing.Size(51, 22);
            this.toolStripLabel3.Text = "Filetype:";
            // 
            // TextBoxFileExt
            // 
            this.TextBoxFileExt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.TextBoxFileExt.Name = "TextBoxFileExt";
            this.TextBoxFileExt.Size = new System.Drawing.Size(50, 25);
            this.TextBoxFileExt.Text = "png";
            this.TextBoxFileExt.Leave += new System.EventHandler(this.TextBoxFileExt_Leave);
            // 
            // toolStripButtonRefresh
            // 
            this.toolStripButtonRefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.toolStripButtonRefresh.Image = ((System.Drawing.Image)(resources.GetObject("toolStripButtonRefresh.Image")));
            this.toolStripButtonRefresh.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.toolStripButtonRefresh.Name = "toolStripButtonRefresh";
            this.toolStripButtonRefresh.Size = new System.Drawing.Size(23, 22);
            this.toolStripButtonRefresh.Text = "Refresh";
            this.toolStripButtonRefresh.Click += new System.EventHandler(this.toolStripButtonRefresh_Click);
            // 
            // toolStripButtonAutoRefresh
            // 
            this.toolStripButtonAutoRefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text;
            this.toolStripButtonAutoRefresh.Image = ((System.Drawing.Image)(resources.GetObject("toolStripButtonAutoRefresh.Image")));
            this.toolStripButtonAutoRefresh.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.toolStripButtonAutoRefresh.Name = "toolStripButtonAutoRefresh";
            this.toolStripButtonAutoRefresh.Size = new System.Drawing.Size(57, 22);
            this.toolStripButtonAutoRefresh.Text = "Auto Off";
            this.toolStripButtonAutoRefresh.Visible = false;
            this.toolStripButtonAutoRefresh.Click += new System.EventHandler(this.toolStripButtonAutoRefresh_Click);
            // 
            // pictureBoxMain
            // 
            this.pictureBoxMain.BackColor = System.Drawing.SystemColors.Control;
            this.pictureBoxMain.Location = new System.Drawing.Point(9, 28);
            this.pictureBoxMain.Name = "pictureBoxMain";
            this.pictureBoxMain.Size = new System.Drawing.Size(451, 463);
            this.pictureBoxMain.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom;
            this.pictureBoxMain.TabIndex = 1;
            this.pictureBoxMain.TabStop = false;
            this.pictureBoxMain.MouseClick += new System.Windows.Forms.MouseEventHandler(this.pictureBoxMain_MouseClick);
            // 
            // toolStrip2
            // 
            this.toolStrip2.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.toolStrip2.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.toolStripLabelFN});
            this.toolStrip2.Location = new System.Drawing.Point(0, 494);
            this.toolStrip2.Name = "toolStrip2";
            this.toolStrip2.Size = new System.Drawing.Size(471, 25);
            this.toolStrip2.TabIndex = 2;
            this.toolStrip2.Text = "toolStrip2";
            // 
            // toolStripLabelFN
            // 
            this.toolStripLabelFN.AutoSize = false;
            this.toolStripLabelFN.Name = "toolStripLabelFN";
            this.toolStripLabelFN.Size = new System.Drawing.Size(300, 22);
            this.toolStripLabelFN.Text = "Name of current frame here";
            this.toolStripLabelFN.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // Form1
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(471, 519);
            this.Controls.Add(this.toolStrip2);
            this.Controls.Add(this.pictureBoxMain);
            this.Controls.Add(this.toolStrip1);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "Form1";
            this.Text = "Sai Animation Assistant";
            this.Load += new System.EventHandler(this.Form1_Load);
            this.ResizeEnd += new System.EventHandler(this.Form1_ResizeEnd);
            this.KeyDown += new System.Windows.Forms.KeyEventHandler(this.Form1_KeyDown);
            this.toolStrip1.ResumeLayout(false);
            this.toolStrip1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBoxMain)).EndInit();
            this.toolStrip2.ResumeLayout(false);
            this.toolStrip2.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        private System.Windows.Forms.ToolStrip toolStrip1;
        private System.Windows.Forms.ToolStripDropDownButton toolStripDropDownButton1;
        private System.Windows.Forms.ToolStripMenuItem setSourceFolderToolStripMenuItem;
        private System.Windows.Forms.ToolStripMenuItem exportGifToolStripMenuItem;
        private System.Windows.Forms.ToolStripMenuItem closeToolStripMenuItem;
        private System.Windows.Forms.ToolStripSeparator toolStripSeparator1;
        private System.Windows.Forms.ToolStripButton toolStripButtonHelp;
        private System.Windows.Forms.ToolStripSeparator toolStripSeparator3;
        private System.Windows.Forms.ToolStripLabel toolStripLabel1;
        private System.Windows.Forms.ToolStripTextBox textBoxFPS;
        private System.Windows.Forms.ToolStripSeparator toolStripSeparator4;
        private System.Windows.Forms.ToolStripButton ButtonStartStop;
        private System.Windows.Forms.PictureBox pictureBoxMain;
        private System.Windows.Forms.ToolStripSeparator toolStripSeparator5;
        private System.Windows.Forms.ToolStripButton ButtonRegress;
        private System.Windows.Forms.ToolStripButton ButtonProgress;
        private System.Windows.Forms.ToolStripSeparator toolStripSeparator6;
        private System.Windows.Forms.ToolStrip toolStrip2;
        private System.Windows.Forms.ToolStripLabel toolStripLabelFN;
        private System.Windows.Forms.ToolStripTextBox TextBoxFileExt;
        private System.Windows.Forms.ToolStripLabel toolStripLabel3;
        private System.Windows.Forms.ToolStripButton toolStripButtonRefresh;
        private System.Windows.Forms.ToolStripMenuItem exportGifToToolStripMenuItem;
        private System.Windows.Forms.ToolStripButton toolStripButtonAutoRefresh;
        private System.Windows.Forms.ToolStripMenuItem reportABugToolStripMenuItem;
    }
}

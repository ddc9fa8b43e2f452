using System;
using System.Drawing;
using System.Windows.Forms;

namespace Sai_Animation_Assistant_2
{
    /// <summary>
    /// A small window centred on the given point, shown while the gif is encoded.
    /// </summary>
    class ExportingPanel : Form
    {
        public ExportingPanel(int x, int y)
        {
            Label labelExporting = new Label();
            labelExporting.Text = "Exporting gif, please wait...";
            labelExporting.Dock = DockStyle.Fill;
            labelExporting.TextAlign = ContentAlignment.MiddleCenter;
            Controls.Add(labelExporting);

            Text = "Exporting";
            FormBorderStyle = FormBorderStyle.FixedToolWindow;
            ControlBox = false;
            ShowInTaskbar = false;
            ClientSize = new Size(200, 50);
            StartPosition = FormStartPosition.Manual;
            Location = new Point(x - Width / 2, y - Height / 2);
        }
    }
}

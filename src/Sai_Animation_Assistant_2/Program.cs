using System;
using System.Windows.Forms;

namespace Sai_Animation_Assistant_2
{
    static class Program
    {
        [STAThread]
        static void Main()
        {
            Application.Run(new Form1());
        }
    }
}

using System;
using System.Collections.Concurrent;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Runtime.ExceptionServices;
using System.Threading;
using System.Windows.Forms;
using Xunit;

// Every test changes the working folder and runs forms: one at a time.
[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace Sai_Animation_Assistant_2.Tests
{
    /// <summary>
    /// Runs a Form1 on a UI thread of its own, reaches its private members and answers its modal
    /// dialogs from a timer.
    /// </summary>
    static class Ui
    {
        /// <summary>A new folder with one 8x6 frame per name, each of the colour Colour(name).</summary>
        public static string Frames(params string[] names)
        {
            string dir = Path.Combine(Path.GetTempPath(), "saitest-" + Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(dir);
            foreach (string name in names)
                using (Bitmap b = new Bitmap(8, 6))
                {
                    using (Graphics g = Graphics.FromImage(b))
                        g.Clear(Colour(name));
                    b.Save(Path.Combine(dir, name), name.EndsWith(".bmp") ? ImageFormat.Bmp : ImageFormat.Png);
                }
            return dir;
        }

        public static Color Colour(string name) => Color.FromArgb(name.GetHashCode() | unchecked((int)0xFF000000));

        /// <summary>The colour of the picture shown, to match against Colour(name).</summary>
        public static Color Shown(Form1 f) => ((Bitmap)Get<PictureBox>(f, "pictureBoxMain").Image).GetPixel(0, 0);

        public static string Label(Form1 f) => Get<ToolStripLabel>(f, "toolStripLabelFN").Text;

        // Mono's WindowsFormsSynchronizationContext posts to one control made on the first UI
        // thread, so every form of every test runs on this one thread.
        static readonly BlockingCollection<Action> jobs = new BlockingCollection<Action>();

        static Ui()
        {
            Thread t = new Thread(() => { foreach (Action job in jobs.GetConsumingEnumerable()) job(); });
            t.IsBackground = true;
            t.SetApartmentState(ApartmentState.STA);
            t.Start();
        }

        /// <summary>Starts Form1 in dir as the working folder and runs body once it is shown.</summary>
        public static void Run(string dir, Action<Form1> body)
        {
            Exception error = null;
            ManualResetEvent done = new ManualResetEvent(false);
            jobs.Add(() =>
            {
                ThreadExceptionEventHandler onError = (s, e) => error = error ?? e.Exception;
                Application.ThreadException += onError;
                try
                {
                    Directory.SetCurrentDirectory(dir);
                    Form1 form = new Form1();
                    form.Shown += (s, e) =>
                    {
                        try { body(form); }
                        catch (Exception ex) { error = error ?? ex; }
                        if (!form.IsDisposed)
                            form.Close();
                    };
                    Application.Run(form);
                }
                catch (Exception ex) { error = error ?? ex; }
                Application.ThreadException -= onError;
                done.Set();
            });
            Assert.True(done.WaitOne(60000), "the UI thread hung");
            if (error != null)
                ExceptionDispatchInfo.Capture(error is TargetInvocationException ? error.InnerException : error).Throw();
        }

        /// <summary>Pumps messages until done() or the time is up; returns done().</summary>
        public static bool Wait(Func<bool> done, int ms = 20000)
        {
            for (int start = Environment.TickCount; !done() && Environment.TickCount - start < ms; Thread.Sleep(10))
                Application.DoEvents();
            return done();
        }

        /// <summary>
        /// Deals once with the next form shown whose type is named typeName (ExportOptions,
        /// Mono's MessageBoxForm, or DialogForm for a FolderBrowserDialog).
        /// </summary>
        public static void Answer(string typeName, Action<Form> answer)
        {
            System.Windows.Forms.Timer timer = new System.Windows.Forms.Timer { Interval = 50 };
            timer.Tick += (s, e) =>
            {
                Form f = Application.OpenForms.Cast<Form>().FirstOrDefault(o => o.GetType().Name == typeName && o.Visible);
                if (f == null)
                    return;
                timer.Dispose();
                answer(f);
            };
            timer.Start();
        }

        /// <summary>Answers the next message box and hands back its text.</summary>
        public static Func<string> AnswerMessage()
        {
            string text = null;
            Answer("MessageBoxForm", f => { text = Get<string>(f, "msgbox_text"); f.Close(); });
            return () => text;
        }

        /// <summary>Answers the next folder dialog with OK on folder, or with Cancel for null.</summary>
        public static void AnswerFolder(string folder)
        {
            Answer("DialogForm", f =>
            {
                if (folder != null)
                    Get<FolderBrowserDialog>(f, "owner").SelectedPath = folder;
                Press(f, folder != null ? "OK" : "Cancel");
            });
        }

        public static void Press(Control c, string text)
        {
            foreach (Control b in c.Controls)
                if (b is Button && b.Text == text)
                    ((Button)b).PerformClick();
                else
                    Press(b, text);
        }

        public static T Get<T>(object o, string field) =>
            (T)o.GetType().GetField(field, BindingFlags.NonPublic | BindingFlags.Public | BindingFlags.Instance).GetValue(o);

        /// <summary>Calls a private handler of Form1 as the designer wires it.</summary>
        public static void Call(Form1 f, string handler, EventArgs e = null) =>
            typeof(Form1).GetMethod(handler, BindingFlags.NonPublic | BindingFlags.Instance).Invoke(f, new object[] { f, e ?? EventArgs.Empty });
    }
}

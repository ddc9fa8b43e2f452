using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using SixLabors.ImageSharp;
using SixLabors.ImageSharp.Formats.Gif;
using Xunit;

namespace Sai_Animation_Assistant_2.Tests
{
    public class Form1Tests
    {
        [Fact]
        public void LoadsTheWorkingFolderAtStartInNumberThenNameOrder()
        {
            Ui.Run(Ui.Frames("10.png", "b.png", "2.png", "a.png", "1.png"), f =>
            {
                Assert.Equal("1.png", Ui.Label(f));
                Assert.Equal(Ui.Colour("1.png"), Ui.Shown(f));
                Assert.True(Ui.Get<ToolStripButton>(f, "ButtonStartStop").Enabled);
                Animation anim = Ui.Get<Animation>(f, "muhAnimation");
                Assert.Equal(new[] { "1.png", "2.png", "10.png", "a.png", "b.png" },
                    new[] { 0, 1, 2, 3, 4 }.Select(anim.getFrameName));
            });
            Ui.Run(Ui.Frames(), f =>
            {
                Assert.Equal("No png files found on load", Ui.Label(f));
                Assert.False(Ui.Get<ToolStripMenuItem>(f, "exportGifToolStripMenuItem").Enabled);
            });
        }

        [Fact]
        public void StepsForwardAndBackWrappingAround()
        {
            Ui.Run(Ui.Frames("1.png", "2.png", "3.png"), f =>
            {
                var back = new List<string>();
                for (int i = 0; i < 7; i++)
                {
                    Ui.Call(f, "ButtonRegress_Click");
                    back.Add(Ui.Label(f));
                }
                Assert.Equal(new[] { "3.png", "2.png", "1.png", "3.png", "2.png", "1.png", "3.png" }, back);
                Assert.Equal(Ui.Colour("3.png"), Ui.Shown(f));
                Ui.Call(f, "ButtonProgress_Click");
                Assert.Equal("1.png", Ui.Label(f));
                Ui.Call(f, "ButtonProgress_Click");
                Ui.Call(f, "ButtonProgress_Click");
                Ui.Call(f, "ButtonProgress_Click");
                Assert.Equal("1.png", Ui.Label(f));
                Assert.Equal(Ui.Colour("1.png"), Ui.Shown(f));
            });
        }

        [Fact]
        public void FpsBoxTakesAPositiveNumberAndResetsAnythingElseTo1()
        {
            Ui.Run(Ui.Frames("1.png"), f =>
            {
                ToolStripTextBox fps = Ui.Get<ToolStripTextBox>(f, "textBoxFPS");
                fps.Text = "4";
                Assert.Equal(4.0, Ui.Get<double>(f, "frameRate"));
                foreach (string bad in new[] { "", "x", "-2", "0" })
                {
                    fps.Text = "4";
                    fps.Text = bad;
                    Assert.Equal("1", fps.Text);
                    Assert.Equal(1.0, Ui.Get<double>(f, "frameRate"));
                }
            });
        }

        [Fact]
        public void StartPlaysAtTheFpsInTheBoxAndStopStops()
        {
            string dir = Ui.Frames("1.png", "2.png", "3.png");
            bool check = Control.CheckForIllegalCrossThreadCalls;
            Control.CheckForIllegalCrossThreadCalls = true;
            try
            {
                Ui.Run(dir, f =>
                {
                    Animation anim = Ui.Get<Animation>(f, "muhAnimation");
                    ToolStripButton startStop = Ui.Get<ToolStripButton>(f, "ButtonStartStop");
                    Ui.Get<ToolStripTextBox>(f, "textBoxFPS").Text = "20";
                    Ui.Call(f, "ButtonStartStop_Click");
                    Assert.Equal("Stop", startStop.Text);
                    Assert.False(Ui.Get<ToolStripTextBox>(f, "TextBoxFileExt").Enabled);
                    var shown = new HashSet<string>();
                    var colours = new HashSet<System.Drawing.Color>();
                    Ui.Wait(() => { shown.Add(Ui.Label(f)); colours.Add(Ui.Shown(f)); return false; }, 600);
                    int played = anim.currentFrame;
                    Assert.InRange(played, 4, 14);
                    Assert.Superset(new HashSet<string> { "1.png", "2.png", "3.png" }, shown);
                    Assert.Equal(3, colours.Count);

                    Ui.Call(f, "ButtonStartStop_Click");
                    Assert.True(Ui.Wait(() => startStop.Text == "Start"));
                    played = anim.currentFrame;
                    Ui.Wait(() => false, 300);
                    Assert.Equal(played, anim.currentFrame);
                    Assert.True(Ui.Get<ToolStripTextBox>(f, "TextBoxFileExt").Enabled);

                    // Playback that ends by itself, when a refresh finds no frames, starts again.
                    Ui.Call(f, "ButtonStartStop_Click");
                    string away = Ui.Frames();
                    foreach (string frame in Directory.GetFiles(dir))
                        File.Move(frame, Path.Combine(away, Path.GetFileName(frame)));
                    Ui.AnswerMessage();
                    Ui.Call(f, "toolStripButtonRefresh_Click");
                    Assert.True(Ui.Wait(() => startStop.Text == "Start"));
                    foreach (string frame in Directory.GetFiles(away))
                        File.Move(frame, Path.Combine(dir, Path.GetFileName(frame)));
                    Ui.Call(f, "toolStripButtonRefresh_Click");
                    Ui.Call(f, "ButtonStartStop_Click");
                    Assert.Equal("Stop", startStop.Text);
                    Assert.True(Ui.Wait(() => anim.currentFrame > 0));

                    // Auto refresh reloads the folder on every frame while playing.
                    Ui.Call(f, "toolStripButtonAutoRefresh_Click");
                    File.Delete(Path.Combine(dir, "3.png"));
                    Assert.True(Ui.Wait(() => anim.frameCount == 2));
                    Assert.False(Ui.Wait(() => startStop.Text == "Start", 300));
                });
            }
            finally
            {
                Control.CheckForIllegalCrossThreadCalls = check;
            }
        }

        [Fact]
        public void RefreshLoadsTheFiletypeInTheBoxTrimmed()
        {
            Ui.Run(Ui.Frames("1.png", "2.png", "3.png", "1.bmp", "2.bmp"), f =>
            {
                ToolStripTextBox ext = Ui.Get<ToolStripTextBox>(f, "TextBoxFileExt");
                ext.Text = " .bmp,";
                Ui.Call(f, "toolStripButtonRefresh_Click");
                Assert.Equal("bmp", ext.Text);
                Assert.Equal(2, Ui.Get<Animation>(f, "muhAnimation").frameCount);
                Assert.Equal("1.bmp", Ui.Label(f));
                Assert.Equal(Ui.Colour("1.bmp"), Ui.Shown(f));

                ext.Text = ".gif";
                Func<string> message = Ui.AnswerMessage();
                Ui.Call(f, "toolStripButtonRefresh_Click");
                Assert.StartsWith("No image files with the '.gif' extension found in", message());
                Assert.Equal("Animation could not be loaded", Ui.Label(f));
                Assert.False(Ui.Get<ToolStripButton>(f, "ButtonProgress").Enabled);

                ext.Text = ", png.";
                Ui.Call(f, "TextBoxFileExt_Leave");
                Assert.Equal("png", ext.Text);
            });
        }

        [Fact]
        public void SetSourceFolderLoadsTheChosenFolder()
        {
            string other = Ui.Frames("5.png", "4.png");
            Ui.Run(Ui.Frames("1.png", "2.png", "3.png"), f =>
            {
                Ui.AnswerFolder(other);
                Ui.Call(f, "setSourceFolderToolStripMenuItem_Click");
                Assert.Equal(2, Ui.Get<Animation>(f, "muhAnimation").frameCount);
                Assert.Equal("4.png", Ui.Label(f));
                Assert.Equal(Ui.Colour("4.png"), Ui.Shown(f));

                Ui.AnswerFolder(null);
                Func<string> message = Ui.AnswerMessage();
                Ui.Call(f, "setSourceFolderToolStripMenuItem_Click");
                Assert.Equal("Invalid directory!", message());
                Assert.Equal(2, Ui.Get<Animation>(f, "muhAnimation").frameCount);

                Ui.AnswerFolder(Ui.Frames());
                message = Ui.AnswerMessage();
                Ui.Call(f, "setSourceFolderToolStripMenuItem_Click");
                Assert.StartsWith("No image files with the '.png' extension found in", message());
                Assert.Equal(0, Ui.Get<Animation>(f, "muhAnimation").frameCount);
                Assert.Null(Ui.Get<PictureBox>(f, "pictureBoxMain").Image);
                Ui.AnswerFolder(other);
                Ui.Call(f, "setSourceFolderToolStripMenuItem_Click");
                Assert.Equal(Ui.Colour("4.png"), Ui.Shown(f));
            });
        }

        /// <summary>
        /// Answers the export options with OK (or Cancel); true once the exporting window has
        /// been shown and closed again.
        /// </summary>
        static bool Export(Form1 f, string handler, string button)
        {
            Func<bool> panelOpen = () => Application.OpenForms.Cast<Form>().Any(o => o is ExportingPanel);
            Ui.Answer("ExportOptions", o => Ui.Press(o, button));
            Ui.Call(f, handler);
            return panelOpen() && Ui.Wait(() => !panelOpen());
        }

        static void AssertGif(string file, int frames, int delay)
        {
            using (Image gif = Image.Load(file))
            {
                Assert.Equal(frames, gif.Frames.Count);
                Assert.Equal(0, gif.Metadata.GetGifMetadata().RepeatCount);
                Assert.All(Enumerable.Range(0, frames), i => Assert.Equal(delay, gif.Frames[i].Metadata.GetGifMetadata().FrameDelay));
            }
        }

        [Fact]
        public void ExportGifWritesEveryFrameAtTheFpsIntoTheWorkingFolder()
        {
            string dir = Ui.Frames("1.png", "2.png", "3.png");
            Ui.Run(dir, f =>
            {
                Ui.Get<ToolStripTextBox>(f, "textBoxFPS").Text = "4";
                Assert.False(Export(f, "exportGifToolStripMenuItem_Click", "Cancel"));
                Assert.Empty(Directory.GetFiles(dir, "*.gif"));

                Func<string> message = Ui.AnswerMessage();
                Ui.Answer("ExportOptions", o => { Ui.Get<TextBox>(o, "textBoxQuality").Text = "x"; Ui.Press(o, "OK"); });
                Ui.Call(f, "exportGifToolStripMenuItem_Click");
                Assert.True(Ui.Wait(() => message() != null));
                Assert.Contains("format", message());
                Assert.Empty(Directory.GetFiles(dir, "*.gif"));

                Assert.True(Export(f, "exportGifToolStripMenuItem_Click", "OK"));
            });
            AssertGif(Path.Combine(dir, "animation.gif"), 3, 25);
        }

        [Fact]
        public void ExportGifToWritesIntoTheChosenFolder()
        {
            string dir = Ui.Frames("1.png", "2.png"), to = Ui.Frames();
            Ui.Run(dir, f =>
            {
                Ui.Get<ToolStripTextBox>(f, "textBoxFPS").Text = "10";
                Ui.AnswerFolder(to);
                Assert.True(Export(f, "exportGifToToolStripMenuItem_Click", "OK"));
            });
            AssertGif(Path.Combine(to, "animation.gif"), 2, 10);
            Assert.Empty(Directory.GetFiles(dir, "*.gif"));
        }

        [Fact]
        public void ReleasedImageIfNewIsNullForAnUnchangedTime()
        {
            string file = Path.Combine(Ui.Frames("1.png"), "1.png");
            ImageManipStuff manips = new ImageManipStuff();
            Assert.Null(manips.getReleasedImageIfNew(file, File.GetLastWriteTime(file).ToString()));
            using (System.Drawing.Image im = manips.getReleasedImageIfNew(file, File.GetLastWriteTime(file).AddDays(-1).ToString()))
                Assert.Equal(Ui.Colour("1.png"), ((System.Drawing.Bitmap)im).GetPixel(0, 0));
        }

        [Fact]
        public void HelpShowsHowFramesAreSorted()
        {
            Ui.Run(Ui.Frames("1.png"), f =>
            {
                Func<string> message = Ui.AnswerMessage();
                Ui.Call(f, "toolStripButtonHelp_Click");
                Assert.Contains("Frames are sorted by numerical weight, then alphabetical.", message());
            });
        }

        [Fact]
        public void RightClickShowsTheFramesFileInExplorer()
        {
            string dir = Ui.Frames("1.png", "2.png"), bin = Ui.Frames(), args = Path.Combine(bin, "args");
            File.WriteAllText(Path.Combine(bin, "explorer.exe"), "#!/bin/sh\necho \"$*\" > " + args + "\n");
            System.Diagnostics.Process.Start("chmod", "755 " + Path.Combine(bin, "explorer.exe")).WaitForExit();
            string path = Environment.GetEnvironmentVariable("PATH");
            Environment.SetEnvironmentVariable("PATH", bin + ":" + path);
            try
            {
                Ui.Run(dir, f =>
                {
                    Ui.Call(f, "ButtonProgress_Click");
                    Ui.Call(f, "pictureBoxMain_MouseClick", new MouseEventArgs(MouseButtons.Right, 1, 3, 3, 0));
                    Assert.True(Ui.Wait(() => File.Exists(args) && File.ReadAllText(args).EndsWith("\n")));
                });
            }
            finally
            {
                Environment.SetEnvironmentVariable("PATH", path);
            }
            Assert.Equal("/select, " + Path.Combine(dir, "2.png") + "\n", File.ReadAllText(args));
        }

        [Fact]
        public void CloseEndsTheProgram()
        {
            Ui.Run(Ui.Frames("1.png"), f =>
            {
                Ui.Call(f, "closeToolStripMenuItem_Click");
                Assert.Empty(Application.OpenForms);
            });
        }
    }
}

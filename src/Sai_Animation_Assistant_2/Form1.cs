/*
 * Main window that previews an animation. It fills an Animation from a folder and file extension,
 * shows the frame at currentFrame in the picture box and that frame's file name in the bottom
 * label, and lets the user step, play, reload and export. Playback runs on a BackgroundWorker
 * whose loop advances currentFrame, hands the image to the UI thread through Invoke and reports
 * the index, so BGWProgress can set the label. The worker and the UI share currentFrame, frameRate
 * and autoRefresh without locks. Form1_Load wires the worker's handlers, so it must run before
 * playback starts.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using System.Diagnostics;

using System.Threading;
using System.Reflection;
using System.IO;

namespace Sai_Animation_Assistant_2
{
    public partial class Form1 : Form
    {
        /// <summary>
        /// The single animation that every button, the playback loop and the export read from and
        /// step through.
        /// </summary>
        Animation muhAnimation = new Animation();
        ImageManipStuff muhImageManips = new ImageManipStuff();
        BackgroundWorker theBGW = new BackgroundWorker();
        
        String[] frameLocations;
        String sourceDirectory;
        /// <summary>
        /// Read by the worker thread on each pass and written only by textBoxFPS_TextChanged, which
        /// never stores a value of 0 or less.
        /// </summary>
        double frameRate = 1.0;
        Boolean running = false;
        /// <summary>
        /// Checked by the playback loop on each pass; the button that sets it is created hidden, so
        /// it stays false unless that button is shown.
        /// </summary>
        Boolean autoRefresh = false;

        KonamiClass KC = new KonamiClass();

        public Form1()
        {
            
            InitializeComponent();
        }

        private void Form1_ResizeEnd(object sender, EventArgs e)
        {
            pictureBoxMain.Height = this.Height-75;
            pictureBoxMain.Width = this.Width-35;
        }


        /// <summary>
        /// The first load uses the working directory and the extension text from the designer,
        /// "png". Both outcomes still wire the worker below.
        /// </summary>
        private void Form1_Load(object sender, EventArgs e)
        {


            sourceDirectory = System.IO.Directory.GetCurrentDirectory();

            if (muhAnimation.getAnimation(sourceDirectory, TextBoxFileExt.Text, muhImageManips) == 1)
            {
                enableAnim();

                muhAnimation.currentFrame = 0;
                pictureBoxMain.Image = muhAnimation.getFrame(muhAnimation.currentFrame);

                toolStripLabelFN.Text = muhAnimation.getFrameName(0);
            }
            else
            {
                toolStripLabelFN.Text = "No png files found on load";
                disableAnim();
                
            }

            theBGW.WorkerSupportsCancellation = true;
            theBGW.WorkerReportsProgress = true;
            theBGW.DoWork += new DoWorkEventHandler(updatePictureBoxAnim);
            theBGW.ProgressChanged += new ProgressChangedEventHandler(BGWProgress);
            theBGW.RunWorkerCompleted += new RunWorkerCompletedEventHandler(BGWFinished);
            
        }

        /// <summary>
        /// Runs on the UI thread once the playback loop exits, whether Stop cancelled it or the
        /// loop cancelled itself on an empty animation, and shows the Start state again.
        /// </summary>
        private void BGWFinished(Object theObject, RunWorkerCompletedEventArgs muhArgs)
        {
            
            System.Console.WriteLine("AAAAAA");
            flipSSButton(0);
            ButtonStartStop.Tag = "0";
            
        }

        /// <summary>
        /// Returns -1 for text that does not parse (under the current culture), so the caller's
        /// single check for a value above 0 rejects bad text as well as 0 and negatives.
        /// </summary>
        private double verifyDouble(String sIn)
        {
            double x;
            if (Double.TryParse(sIn, out x))
                return x;
            else
                return -1;
        }


        private void setSourceFolderToolStripMenuItem_Click(object sender, EventArgs e)
        {
            String directory = getDirectory();

            if (directory != null)
            {
                sourceDirectory = directory;
                refreshAnimation();
                
                if(muhAnimation.frameCount>0)
                    pictureBoxMain.Image = muhAnimation.getFrame(0);
            }
            
            
        }

        /// <summary>
        /// Any result other than OK, including Cancel, shows the message and returns null; both
        /// callers then do nothing.
        /// </summary>
        private String getDirectory()
        {
            using (FolderBrowserDialog directoryFinder = new FolderBrowserDialog())
            {
                DialogResult result = directoryFinder.ShowDialog();

                if (result == DialogResult.OK)
                {
                    return directoryFinder.SelectedPath;

                }
                else
                {
                    MessageBox.Show("Invalid directory!");
                }
            }

            return null;

        }


        private void updateFrameLocations()
        {
            frameLocations= System.IO.Directory.GetFiles(sourceDirectory, "*."+TextBoxFileExt.Text);
        }

        private void disableAnim()
        {
            ButtonProgress.Enabled = false;
            ButtonRegress.Enabled = false;
            ButtonStartStop.Enabled = false;

            exportGifToolStripMenuItem.Enabled = false;
            exportGifToToolStripMenuItem.Enabled = false;
        }


        private void enableAnim()
        {
            ButtonProgress.Enabled = true;
            ButtonRegress.Enabled = true;
            ButtonStartStop.Enabled = true;

            exportGifToolStripMenuItem.Enabled = true;
            exportGifToToolStripMenuItem.Enabled = true;
        }

        /// <summary>
        /// Trims spaces, dots and commas from both ends, so ".png," becomes "png" before the
        /// "*.png" search pattern is built.
        /// </summary>
        private void refreshAnimation()
        {
            TextBoxFileExt.Text = TextBoxFileExt.Text.Trim(new Char[] { ' ', '.', ','});

            if (muhAnimation.getAnimation(sourceDirectory, TextBoxFileExt.Text, muhImageManips) == 1)
            {
                enableAnim();

                muhAnimation.currentFrame = 0;
                pictureBoxMain.Image = muhAnimation.getFrame(muhAnimation.currentFrame);
                toolStripLabelFN.Text = muhAnimation.getFrameName(0);
            }
            else
            {
                MessageBox.Show("No image files with the '."+TextBoxFileExt.Text+"' extension found in " + sourceDirectory);
                disableAnim();
                pictureBoxMain.Image = null;
                toolStripLabelFN.Text = "Animation could not be loaded";

                // Only the cached images are emptied, so frameCount becomes 0 and the step buttons
                // and the playback loop stop using frames. The names and paths from the earlier
                // load stay in place.
                muhAnimation.release();

            }


        }


        /// <summary>
        /// Runs on the worker thread. Each pass advances one frame, then sleeps 1000/frameRate ms,
        /// so 4 FPS gives 250 ms. The refresh and the picture are invoked on the UI thread. An
        /// exception is logged, and playback continues.
        /// </summary>
        private void updatePictureBoxAnim(Object senderObject, DoWorkEventArgs dwea)
        {
            BackgroundWorker muhBGW = (senderObject as BackgroundWorker);

            // CancelAsync, from the Stop button or from the empty case below, sets
            // CancellationPending; the loop then ends at this check and BGWFinished runs.
            while (!muhBGW.CancellationPending)
            {
                if (autoRefresh)
                    Invoke((MethodInvoker)refreshAnimation);

                if (muhAnimation.frameCount > 0)
                {

                    try
                    {
                        // Written from the worker thread while the step buttons may write it from
                        // the UI thread; the wrapping getters accept whatever value results.
                        muhAnimation.currentFrame = muhAnimation.currentFrame + 1;
                        
                            // A refresh on the UI thread may have emptied the frames since the check
                            // above, so the invoked update checks again.
                            Invoke((MethodInvoker)(() =>
                            {
                                if (muhAnimation.frameCount > 0)
                                    pictureBoxMain.Image = muhAnimation.getFrame(muhAnimation.currentFrame);
                            }));

                            // The frame index travels in the ProgressPercentage slot, not as a 0
                            // to 100 value; BGWProgress wraps it through getFrameName.
                            muhBGW.ReportProgress(muhAnimation.currentFrame);
                        
                      
                    }
                    catch (Exception e)
                    {
                        Console.WriteLine(e.Message);
                        
                    }
                   

                    

                }
                else
                {
                    // With no frames left, for example after a failed refresh, the worker stops
                    // itself rather than spinning.
                    muhBGW.CancelAsync();
                    
                }

                // Convert.ToInt32 rounds the delay, so 3 FPS gives 333 ms. The sleep is not cut
                // short by a cancel, so at 0.5 FPS a Stop can take up to 2000 ms to end the loop.
                if(frameRate>0)
                    Thread.Sleep(Convert.ToInt32(1/frameRate*1000));

            }
            
        }


        private void BGWProgress(Object senderObject, ProgressChangedEventArgs pcea)
        {
            toolStripLabelFN.Text = muhAnimation.getFrameName(pcea.ProgressPercentage);
        }




        /// <summary>
        /// The Tag holds "0" while stopped and "1" while playing. The == compares references, and
        /// it matches because the Tag is only set to the interned literals "0" and "1".
        /// </summary>
        private void ButtonStartStop_Click(object sender, EventArgs e)
        {
            if (ButtonStartStop.Tag == (object)"0")
            {
                flipSSButton(1);
                ButtonStartStop.Tag = "1";
                if (!theBGW.IsBusy)
                    theBGW.RunWorkerAsync();
            }
            else
            {
                if (theBGW.IsBusy && !theBGW.CancellationPending)
                {
                    theBGW.CancelAsync();
                    ButtonStartStop.Tag = "0";
                    flipSSButton(0);
                }
            }

            // Right after the Stop branch calls CancelAsync, CancellationPending is already true,
            // so this block also runs. It shows the Stop image again with the Tag at "0" while the
            // worker finishes its sleep, then BGWFinished swaps in the Start image. IsBusy is
            // still true at that point, so no new run starts.
            if (theBGW.CancellationPending)
            {
                flipSSButton(1);
                ButtonStartStop.Tag = "0";
                if (!theBGW.IsBusy)
                    theBGW.RunWorkerAsync();
            }
        }

        /// <summary>
        /// Passing 0 shows the Start image and unlocks the extension box; passing 1 shows the Stop
        /// image and locks the box during playback. Any other value changes nothing. The replaced
        /// image is disposed after the swap.
        /// </summary>
        private void flipSSButton(int i)
        {
            if (i == 0)
            {
                Assembly asm = Assembly.GetExecutingAssembly();
                Stream sti = asm.GetManifestResourceStream("Sai_Animation_Assistant_2.Resources.Start.png");
                Bitmap btmp = new Bitmap(sti);

                Image old = ButtonStartStop.Image;
                ButtonStartStop.Image = btmp;
                old.Dispose();
                ButtonStartStop.Text = "Start";
                TextBoxFileExt.Enabled = true;
            }
            else if (i == 1)
            {
                Assembly asm = Assembly.GetExecutingAssembly();
                Stream sti = asm.GetManifestResourceStream("Sai_Animation_Assistant_2.Resources.Stop.png");
                Bitmap btmp = new Bitmap(sti);

                Image old = ButtonStartStop.Image;
                ButtonStartStop.Image = btmp;
                old.Dispose();
                ButtonStartStop.Text = "Stop";
                TextBoxFileExt.Enabled = false;
            }
        }

        private void exportGifToolStripMenuItem_Click(object sender, EventArgs e)
        {
            // Convert.ToInt32 rounds to even, so 2.5 FPS passes 2 and 0.4 FPS passes 0. The last
            // two arguments are the form's centre on screen, used to place the progress panel.
            muhImageManips.exportDatGIF(
                muhAnimation, 
                Convert.ToInt32(frameRate), 
                System.IO.Directory.GetCurrentDirectory() + "\\",
                this.Location.X+this.Width/2,
                this.Location.Y+this.Height/2
                );

        }

        private void textBoxFPS_TextChanged(object sender, EventArgs e)
        {
            
            // Empty or invalid text, such as "abc" or "0", is replaced with "1". That raises
            // TextChanged again, which parses 1 and sets frameRate to 1.
            double frameRateTemp = verifyDouble(textBoxFPS.Text);
            
            if (frameRateTemp > 0)
                frameRate = frameRateTemp;
            else
                textBoxFPS.Text = "1";
        
            
           
        }

        /// <summary>
        /// Works during playback too, since it only moves the shared counter; the next loop pass
        /// continues from the new value.
        /// </summary>
        private void ButtonProgress_Click(object sender, EventArgs e)
        {
            if (muhAnimation.frameCount > 0)
            {
                muhAnimation.currentFrame = muhAnimation.currentFrame + 1;
                pictureBoxMain.Image = muhAnimation.getFrame(muhAnimation.currentFrame);
                toolStripLabelFN.Text = muhAnimation.getFrameName(muhAnimation.currentFrame);
            }
        }

        private void toolStripButtonRefresh_Click(object sender, EventArgs e)
        {
            refreshAnimation();
        }

        private void ButtonRegress_Click(object sender, EventArgs e)
        {
            if (muhAnimation.frameCount > 0)
            {
                // The counter may go below 0: with 5 frames, stepping back from 0 gives -1, which
                // the getters map to frame 4.
                muhAnimation.currentFrame = muhAnimation.currentFrame - 1;
                pictureBoxMain.Image = muhAnimation.getFrame(muhAnimation.currentFrame);
                toolStripLabelFN.Text = muhAnimation.getFrameName(muhAnimation.currentFrame);
            }
        }

        private void exportGifToToolStripMenuItem_Click(object sender, EventArgs e)
        {
            string directory = getDirectory();
            if(directory!=null)
            muhImageManips.exportDatGIF(
                muhAnimation,
                Convert.ToInt32(frameRate),
                directory,
                this.Location.X+this.Width/2,
                this.Location.Y+this.Height/2
                );
        }

        private void toolStripButtonHelp_Click(object sender, EventArgs e)
        {
            MessageBox.Show("-This program is designed to play back individual ('frame') image files which have been exported from Sai into a specified folder.\n-Frames are sorted by numerical weight, then alphabetical.  Title your image files 1.png, 2.png, 3.png... n.png.\n-The program loads all frames in its local folder on load.  A different folder can be selected from the File menu.\n-From the File menu, you can specify the animation folder, export the current .gif or report an issue to me.\n-Huge .gifs will take a while to export.\n-FPS can be controlled from the FPS box, it can be changed while the preview is playing.\n-Play, step forward and step backward are self explanitory.  You can step while playing a preview.\n-Filetype defaults to .png's but you can use any standard image type.\n-Refresh re-loads the animation from the currently selected folder.  Animations can be refreshed while the preview is playing.\n-Possibly designed by maybe Doodler\n-Note me if you find a bug");
        }

        /// <summary>
        /// The button text is the only record of the state besides autoRefresh, so the two strings
        /// must match the designer's "Auto Off".
        /// </summary>
        private void toolStripButtonAutoRefresh_Click(object sender, EventArgs e)
        {
            if(toolStripButtonAutoRefresh.Text=="Auto Off")
                    {
                        toolStripButtonAutoRefresh.Text="Auto On";
                        autoRefresh = true;
                        
                    }
                    else if(toolStripButtonAutoRefresh.Text=="Auto On")
                    {
                        toolStripButtonAutoRefresh.Text="Auto Off";
                        autoRefresh = false;
                        
                    }
                
        }

        private void closeToolStripMenuItem_Click(object sender, EventArgs e)
        {
            System.Windows.Forms.Application.Exit();
        }

        private void TextBoxFileExt_Leave(object sender, EventArgs e)
        {
            TextBoxFileExt.Text = TextBoxFileExt.Text.Trim(new Char[] { ' ', '.', ','});
        }

        private void pictureBoxMain_MouseClick(object sender, MouseEventArgs e)
        {
            
            if(e.Button==MouseButtons.Right)
                Process.Start("explorer.exe", "/select, "+muhAnimation.getFrameLocation(muhAnimation.currentFrame));
             
        }

        private void reportABugToolStripMenuItem_Click(object sender, EventArgs e)
        {
            Process.Start("http://artist.example/ask");
        }

        private void Form1_KeyDown(object sender, KeyEventArgs e)
        {

            if(KC.trigger(e.KeyCode))
                Process.Start("http://www.youtube.com/watch?v=W8HUVntzrq4&feature=kp");
          
            
            
        }
        
    }
}

/*
 * Decodes image files into copies that do not hold the file open, and exports an Animation as an
 * animated GIF. exportDatGIF collects options from a modal ExportOptions dialog and stores the
 * animation in a field. It then starts a BackgroundWorker whose bgwDW reads every frame again,
 * stretches it to the chosen size and adds it to the encoder. bgwF then closes the progress panel
 * on the UI thread.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Diagnostics;
using System.Windows.Forms;

namespace Sai_Animation_Assistant_2
{
    class ImageManipStuff
    {
        Animation exportedAnimation;
        ExportingPanel exportingPanel;

        public ImageManipStuff()
        {

        }

        /// <summary>
        /// Image.FromFile keeps the file open until the image is disposed. The pixels are copied
        /// into a new Bitmap and the original is disposed, so the file is free to be overwritten on
        /// disk.
        /// </summary>
        public Image getReleasedImage(string filePath)
        {
            using (Image im = Image.FromFile(filePath))
            {
                return new Bitmap(im);

            }
        }

        public Image getReleasedImageIfNew(string filePath, string modTime)
        {
            if (!System.IO.Directory.GetLastWriteTime(filePath).ToString().Equals(modTime))
            {
                using (Image im = Image.FromFile(filePath))
                {
                    return new Bitmap(im);

                }
            }
            else
                return null;
        }

        /// <summary>
        /// Stretches the image to exactly w by h without keeping its aspect ratio; the caller owns
        /// the result.
        /// </summary>
        private Bitmap resizeMe(Bitmap b, int w, int h)
        {
            Bitmap resized = new Bitmap(w, h);
            using (Graphics g = Graphics.FromImage(resized))
            {
                 g.DrawImage(b, 0, 0, w, h);
            }
            return resized;
        }



        private void bgwDW(object sender, DoWorkEventArgs e)
        {

            // Reads options[0] as the output path, [1] as the quality, [2] as the height, [3] as
            // the width and [4] as frames per second. The delay is 1000 / fps in whole ms, so 3
            // gives 333, while 0 throws and bgwF shows that error through e.Error.
            string[] options = e.Argument as string[];

            NGif.AnimatedGifEncoder enc = new NGif.AnimatedGifEncoder();
            enc.Start(options[0]);
            enc.SetDelay(1000 / Int32.Parse(options[4]));
            // A repeat count of 0 makes the GIF loop without end.
            enc.SetRepeat(0);
            enc.SetQuality(Int32.Parse(options[1]));

            int h = Int32.Parse(options[2]);
            int w = Int32.Parse(options[3]);

            foreach (Bitmap bmp in exportedAnimation.getAllBitmaps())
            {
                using (bmp)
                using (Bitmap resized = resizeMe(bmp, w, h))
                    enc.AddFrame(resized);
            }
            enc.Finish();


        } 

        /// <summary>
        /// Runs on the UI thread after encoding ends and closes the progress panel, then shows the
        /// error if encoding failed.
        /// </summary>
        private void bgwF(Object sender, RunWorkerCompletedEventArgs e)
        {
            Debug.WriteLine("fg");
            exportingPanel.Close();
            if (e.Error != null)
                MessageBox.Show(e.Error.Message);
        }

        public void exportDatGIF(Animation anim, int frameDelay, string location, int centreX, int centreY)
        {

            System.ComponentModel.BackgroundWorker muhBGW = new System.ComponentModel.BackgroundWorker();
            muhBGW.WorkerSupportsCancellation = true;
            muhBGW.DoWork += new DoWorkEventHandler(bgwDW);
            muhBGW.RunWorkerCompleted += new RunWorkerCompletedEventHandler(bgwF);


            // getBitmap(0) reads the first frame from disk for the default width and height.
            string[] optionDefaults = new string[] {
            location,
            frameDelay.ToString(),
            anim.getBitmap(0).Width.ToString(),
            anim.getBitmap(0).Height.ToString()};

            ExportOptions expopt = new ExportOptions(optionDefaults);
            expopt.ShowDialog();
            string[] options = expopt.returnData;

            if (options != null)
            {

                // bgwDW reads exportedAnimation, so it must be set before the worker starts.
                exportedAnimation = anim;

                muhBGW.RunWorkerAsync(options);

                // Show runs on the UI thread right after RunWorkerAsync, and RunWorkerCompleted
                // arrives through that same thread's messages, so exportingPanel is set before
                // bgwF closes it.
                exportingPanel = new ExportingPanel(centreX, centreY);
                exportingPanel.Show();
            }
            else
            {
                Console.Write("Cancelled");
                
            }
        }

    }
}

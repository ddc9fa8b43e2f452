/*
 * Loads every file with a given extension from one folder as the frames of an animation. It keeps
 * three lists that share one index: full paths, file names and decoded images. getAnimation
 * rebuilds all three in sorted order. The frame, name and location getters then wrap any int
 * index, positive or negative, into range, so callers can move currentFrame up or down without
 * bounds. getAllBitmaps and getBitmap read the files again rather than using the cached images,
 * and release disposes only the cached images.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Drawing;
using System.Windows.Forms;

namespace Sai_Animation_Assistant_2
{
    class Animation
    {
        /// <summary>
        /// Decoded copies made by getReleasedImage, one per entry in frameLocations; release
        /// disposes them.
        /// </summary>
        private List<Image> frames = new List<Image>();

        private List<String> frameLocations = new List<String>();
        private List<String> frameNames = new List<String>();



        /// <summary>
        /// Returns 0 when the folder holds no matching file, and leaves the lists from the previous
        /// load as they were. Otherwise it rebuilds all three lists and returns 1. If a file cannot
        /// be decoded, the exception from Image.FromFile leaves the method after the paths and
        /// names are already rebuilt.
        /// </summary>
        public int getAnimation(string sourceDirectory, string extension, ImageManipStuff muhImageManips)
        {
            string[] frameLocationsTemp = System.IO.Directory.GetFiles(sourceDirectory, "*." + extension);
            // Numbered names (1.png, 2.png, 10.png) first by their number, then the rest alphabetically.
            frameLocationsTemp = frameLocationsTemp.OrderBy(f => long.TryParse(System.IO.Path.GetFileNameWithoutExtension(f), out long n) ? n : long.MaxValue).ThenBy(f => f).ToArray();

            if (frameLocationsTemp.Length < 1)
                return 0;

            frameLocations.Clear();
            frameNames.Clear();
            foreach (String str in frameLocationsTemp)
            {
                int i;

                frameLocations.Add(str);

                // The name is the text after the last backslash or slash, so "C:\frames\3.png" and
                // "/frames/3.png" give "3.png".
                string[] sSplit = str.Split('\\', '/');
                i = sSplit.Length - 1;

                frameNames.Add(sSplit[i]);

                
            }


            frames.Clear();
            // Each image is decoded once here and reused by getFrame, so stepping and playback do
            // not read the disk.
            foreach (String str in frameLocations)
            {
                if (str != null)
                    frames.Add(muhImageManips.getReleasedImage(str));
                else
                    System.Console.WriteLine("MANIMOOOOON!");
            }

            



            return 1;
        }

        public int frameCount
        {
            get
            {
                return frames.Count;
             }
        }

        /// <summary>
        /// An unbounded counter that callers add to or subtract from; the wrapping getters map it
        /// to a frame, so with 3 frames a value of 5 shows frame 2.
        /// </summary>
        public int currentFrame
        {
            get;set;
        }

        /// <summary>
        /// The index wraps in both directions: with 5 frames, 7 maps to 2 and -1 and -6 map to 4. Any
        /// exception, such as on an empty list, shows a message box and returns null.
        /// </summary>
        public Image getFrame(int frameNumber)
        {
            try
            {
                Image returnFrame = null;
                
                    if (frameNumber >= 0)
                    returnFrame = frames.ElementAt(frameNumber % frames.Count);
                else if (frameNumber < 0)
                    returnFrame = frames.ElementAt((frameNumber % frames.Count + frames.Count) % frames.Count);

                return returnFrame;
            }
            catch
            {
                MessageBox.Show("Wtf are you doing.");
                return null;
            }
        }

            /// <summary>
            /// Wraps the index the same way as getFrame but has no catch, so with an empty name
            /// list the % throws DivideByZeroException.
            /// </summary>
            public string getFrameName(int frameNumber)
        {

            if(frameNumber >= 0)
                return frameNames.ElementAt(frameNumber%frameNames.Count);
            else if (frameNumber < 0)
                return frameNames.ElementAt((frameNumber % frameNames.Count + frameNames.Count) % frameNames.Count);

            return "";
        }

            public string getFrameLocation(int frameNumber)
            {

                if (frameNumber >= 0)
                    return frameLocations.ElementAt(frameNumber % frameLocations.Count);
                else if (frameNumber < 0)
                    return frameLocations.ElementAt((frameNumber % frameLocations.Count + frameLocations.Count) % frameLocations.Count);

                return "";
            }

            /// <summary>
            /// Reads each file again and returns new Bitmaps that the caller owns and must dispose.
            /// The using releases the file opened by Image.FromFile as soon as the copy exists.
            /// </summary>
            public List<Bitmap> getAllBitmaps()
            {
                List<Bitmap> tempFrames = new List<Bitmap>();

                foreach (String name in frameLocations)
                {
                    if (name != null)
                        using (Image im = Image.FromFile(name))
                            tempFrames.Add(new Bitmap(im));
                    else
                        System.Console.WriteLine("MANIMOOOOON!");
                }

                return tempFrames;

            }

            /// <summary>
            /// There is no wrapping here, so i must lie in 0 to Count-1 or ElementAt throws
            /// ArgumentOutOfRangeException. The caller disposes the returned Bitmap.
            /// </summary>
            public Bitmap getBitmap(int i)
            {
                using (Image im = Image.FromFile(frameLocations.ElementAt(i)))
                {
                    return new Bitmap(im);
                }
            }

            /// <summary>
            /// Disposes the cached images and empties the list, so frameCount is 0 until
            /// getAnimation loads again.
            /// </summary>
            public void release()
            {
                foreach (Image frame in frames)
                    frame.Dispose();
                frames.Clear();
            }

    }
}

// Stand-in for NGif.AnimatedGifEncoder (outside code no package registry serves). It has only the
// members the program calls and hands the encoding on to SixLabors.ImageSharp.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.IO;
using SixLabors.ImageSharp;
using SixLabors.ImageSharp.Formats.Gif;
using SixLabors.ImageSharp.PixelFormats;

namespace NGif
{
    public class AnimatedGifEncoder
    {
        private string file;
        private int delay;
        private int repeat;
        private List<Image<Rgba32>> frames = new List<Image<Rgba32>>();

        public void Start(string file)
        {
            this.file = file;
        }

        /// <summary>Delay between frames in milliseconds.</summary>
        public void SetDelay(int ms)
        {
            delay = ms;
        }

        /// <summary>0 loops forever.</summary>
        public void SetRepeat(int iter)
        {
            repeat = iter;
        }

        /// <summary>
        /// ImageSharp's GIF encoder has no setting that this number matches, so it is unused.
        /// </summary>
        public void SetQuality(int quality)
        {
        }

        public void AddFrame(System.Drawing.Image im)
        {
            using (MemoryStream ms = new MemoryStream())
            {
                im.Save(ms, System.Drawing.Imaging.ImageFormat.Png);
                ms.Position = 0;
                frames.Add(SixLabors.ImageSharp.Image.Load<Rgba32>(ms));
            }
        }

        public void Finish()
        {
            using (Image<Rgba32> gif = frames[0].Clone())
            {
                gif.Metadata.GetGifMetadata().RepeatCount = (ushort)repeat;
                gif.Frames.RootFrame.Metadata.GetGifMetadata().FrameDelay = delay / 10;
                for (int i = 1; i < frames.Count; i++)
                    gif.Frames.AddFrame(frames[i].Frames.RootFrame).Metadata.GetGifMetadata().FrameDelay = delay / 10;

                using (FileStream fs = File.Create(file))
                    gif.SaveAsGif(fs);
            }
            foreach (Image<Rgba32> frame in frames)
                frame.Dispose();
            frames.Clear();
        }
    }
}

using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;

namespace Sai_Animation_Assistant_2
{
    /// <summary>
    /// Remembers the last keys pressed; trigger is true when they end with
    /// Up Up Down Down Left Right Left Right B A.
    /// </summary>
    class KonamiClass
    {
        private Keys[] sequence = new Keys[] { Keys.Up, Keys.Up, Keys.Down, Keys.Down, Keys.Left, Keys.Right, Keys.Left, Keys.Right, Keys.B, Keys.A };
        private List<Keys> lastKeys = new List<Keys>();

        public bool trigger(Keys key)
        {
            lastKeys.Add(key);
            if (lastKeys.Count > sequence.Length)
                lastKeys.RemoveAt(0);

            return lastKeys.SequenceEqual(sequence);
        }
    }
}

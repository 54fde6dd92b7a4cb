/*
 * Bundles four integers, button, x, y and shift, into one object with public fields.
 */
using System.Windows.Forms;

namespace AxSelnoBex
{
    public class _IVideoPlayerEvents_OnDblClickEvent
    {
        
        public int button;
        
        public int x;
        
        public int y;
        
        public int shift;
        
        /// <summary>
        /// Stores each argument unchanged; no value is checked or limited.
        /// </summary>
        public _IVideoPlayerEvents_OnDblClickEvent(int button, int x, int y, int shift)
        {
            this.button = button;
            this.x = x;
            this.y = y;
            this.shift = shift;
        }
    }

}

/*
 * Bundles four integers, button, x, y and shift, into one object whose public fields stay writable
 * after construction.
 */
using System.Windows.Forms;

namespace AxSelnoBex
{
    public class _IVideoPlayerEvents_OnMouseDownEvent
    {
        
        public int button;
        
        public int x;
        
        public int y;
        
        public int shift;
        
        public _IVideoPlayerEvents_OnMouseDownEvent(int button, int x, int y, int shift)
        {
            this.button = button;
            this.x = x;
            this.y = y;
            this.shift = shift;
        }
    }

}

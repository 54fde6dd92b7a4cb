/*
 * Bundles four integers, button, x, y and shift, into one object; the constructor copies each
 * unchanged, so negative or zero values are kept.
 */
using System.Windows.Forms;

namespace AxSelnoBex
{
    public class _IVideoPlayerEvents_OnMouseUpEvent
    {
        
        public int button;
        
        public int x;
        
        public int y;
        
        public int shift;
        
        public _IVideoPlayerEvents_OnMouseUpEvent(int button, int x, int y, int shift)
        {
            this.button = button;
            this.x = x;
            this.y = y;
            this.shift = shift;
        }
    }

}

/*
 * Bundles three integers, x, y and shift, into one object; unlike the double-click, mouse-down and
 * mouse-up classes, it has no button field.
 */
using System.Windows.Forms;

namespace AxSelnoBex
{
    public class _IVideoPlayerEvents_OnMouseMoveEvent
    {
        
        public int x;
        
        public int y;
        
        public int shift;
        
        public _IVideoPlayerEvents_OnMouseMoveEvent(int x, int y, int shift)
        {
            this.x = x;
            this.y = y;
            this.shift = shift;
        }
    }

}

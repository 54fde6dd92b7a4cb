/*
 * Bundles keyCode and shift integers into one object; the constructor stores both without any
 * check.
 */
using System.Windows.Forms;

namespace AxSelnoBex
{
    public class _IVideoPlayerEvents_OnKeyUpEvent
    {
        
        public int keyCode;
        
        public int shift;
        
        public _IVideoPlayerEvents_OnKeyUpEvent(int keyCode, int shift)
        {
            this.keyCode = keyCode;
            this.shift = shift;
        }
    }

}

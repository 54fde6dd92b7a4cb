/*
 * Bundles keyCode and shift integers into one object whose public fields stay writable after
 * construction.
 */
using System.Windows.Forms;

namespace AxSelnoBex
{
    public class _IVideoPlayerEvents_OnKeyDownEvent
    {
        
        public int keyCode;
        
        public int shift;
        
        public _IVideoPlayerEvents_OnKeyDownEvent(int keyCode, int shift)
        {
            this.keyCode = keyCode;
            this.shift = shift;
        }
    }

}

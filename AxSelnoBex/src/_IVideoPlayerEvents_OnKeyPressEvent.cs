/*
 * Wraps one integer, keyCode, in an object; the constructor copies it unchanged.
 */
using System.Windows.Forms;

namespace AxSelnoBex
{
    public class _IVideoPlayerEvents_OnKeyPressEvent
    {
        
        public int keyCode;
        
        public _IVideoPlayerEvents_OnKeyPressEvent(int keyCode)
        {
            this.keyCode = keyCode;
        }
    }

}

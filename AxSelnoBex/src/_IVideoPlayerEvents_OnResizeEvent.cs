/*
 * Bundles newWidth and newHeight integers into one object; the constructor stores both as given,
 * with no check on their values.
 */
using System.Windows.Forms;

namespace AxSelnoBex
{
    public class _IVideoPlayerEvents_OnResizeEvent
    {
        
        public int newWidth;
        
        public int newHeight;
        
        public _IVideoPlayerEvents_OnResizeEvent(int newWidth, int newHeight)
        {
            this.newWidth = newWidth;
            this.newHeight = newHeight;
        }
    }

}

/*
 * Wraps one integer, nCurrentPercent, in an object; the constructor stores it without any range
 * check.
 */
using System.Windows.Forms;

namespace AxSelnoBex
{
    public class _IVideoPlayerEvents_OnTimerEvent
    {
        
        public int nCurrentPercent;
        
        public _IVideoPlayerEvents_OnTimerEvent(int nCurrentPercent)
        {
            this.nCurrentPercent = nCurrentPercent;
        }
    }

}

/*
 * Pairs a handler delegate with an argument class that copies the left and right meter levels into
 * two public int fields.
 */
namespace AxMibeLix
{
    public delegate void _IAudioEditor2Events_MeterEventHandler(object sender, _IAudioEditor2Events_MeterEvent e);

    public class _IAudioEditor2Events_MeterEvent
    {
        
        public int levelLeft;
        
        public int levelRight;
        
        public _IAudioEditor2Events_MeterEvent(int levelLeft, int levelRight)
        {
            this.levelLeft = levelLeft;
            this.levelRight = levelRight;
        }
    }
}

/*
 * Pairs a handler delegate with an argument class for mouse-up; the constructor copies button,
 * shift, x and y into public fields unchanged, with x and y kept as short.
 */
namespace AxMibeLix
{
    public delegate void _IAudioEditor2Events_MouseUpEventHandler(object sender, _IAudioEditor2Events_MouseUpEvent e);

    public class _IAudioEditor2Events_MouseUpEvent
    {
        
        public int button;
        
        public int shift;
        
        public short x;
        
        public short y;
        
        public _IAudioEditor2Events_MouseUpEvent(int button, int shift, short x, short y)
        {
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
        }
    }
}

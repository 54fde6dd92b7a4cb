/*
 * Pairs a handler delegate with an argument class for mouse-down; the constructor copies button,
 * shift, x and y into public fields unchanged, with x and y kept as short.
 */
namespace AxMibeLix
{
    public delegate void _IAudioEditor2Events_MouseDownEventHandler(object sender, _IAudioEditor2Events_MouseDownEvent e);

    public class _IAudioEditor2Events_MouseDownEvent
    {
        
        public int button;
        
        public int shift;
        
        public short x;
        
        public short y;
        
        public _IAudioEditor2Events_MouseDownEvent(int button, int shift, short x, short y)
        {
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
        }
    }
}

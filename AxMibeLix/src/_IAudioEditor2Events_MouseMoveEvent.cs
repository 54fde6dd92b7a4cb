/*
 * Pairs a handler delegate with an argument class for mouse-move; the constructor copies button,
 * shift, x and y into public fields unchanged, with x and y kept as short.
 */
namespace AxMibeLix
{
    public delegate void _IAudioEditor2Events_MouseMoveEventHandler(object sender, _IAudioEditor2Events_MouseMoveEvent e);

    public class _IAudioEditor2Events_MouseMoveEvent
    {
        
        public int button;
        
        public int shift;
        
        public short x;
        
        public short y;
        
        public _IAudioEditor2Events_MouseMoveEvent(int button, int shift, short x, short y)
        {
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
        }
    }
}

/*
 * Pairs a handler delegate with an argument class that keeps the clicked marker's num in a public
 * field.
 */
namespace AxMibeLix
{
    public delegate void _IAudioEditor2Events_MarkerClickEventHandler(object sender, _IAudioEditor2Events_MarkerClickEvent e);

    public class _IAudioEditor2Events_MarkerClickEvent
    {
        
        public int num;
        
        public _IAudioEditor2Events_MarkerClickEvent(int num)
        {
            this.num = num;
        }
    }
}

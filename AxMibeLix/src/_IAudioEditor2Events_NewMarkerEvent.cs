/*
 * Pairs a handler delegate with an argument class that keeps the new marker's num in a public
 * field.
 */
namespace AxMibeLix
{
    public delegate void _IAudioEditor2Events_NewMarkerEventHandler(object sender, _IAudioEditor2Events_NewMarkerEvent e);

    public class _IAudioEditor2Events_NewMarkerEvent
    {
        
        public int num;
        
        public _IAudioEditor2Events_NewMarkerEvent(int num)
        {
            this.num = num;
        }
    }
}

/*
 * Pairs a handler delegate with an argument class that keeps the changed marker's num in a public
 * field.
 */
namespace AxMibeLix
{
    public delegate void _IAudioEditor2Events_ChangeMarkerEventHandler(object sender, _IAudioEditor2Events_ChangeMarkerEvent e);

    public class _IAudioEditor2Events_ChangeMarkerEvent
    {
        
        public int num;
        
        public _IAudioEditor2Events_ChangeMarkerEvent(int num)
        {
            this.num = num;
        }
    }
}

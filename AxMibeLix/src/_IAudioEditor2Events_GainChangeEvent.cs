/*
 * Pairs a handler delegate with an argument class that stores the reported newVolume, unchanged,
 * in a public field.
 */
namespace AxMibeLix
{
    public delegate void _IAudioEditor2Events_GainChangeEventHandler(object sender, _IAudioEditor2Events_GainChangeEvent e);

    public class _IAudioEditor2Events_GainChangeEvent
    {
        
        public int newVolume;
        
        public _IAudioEditor2Events_GainChangeEvent(int newVolume)
        {
            this.newVolume = newVolume;
        }
    }
}

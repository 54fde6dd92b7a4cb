/*
 * Pairs a handler delegate with an argument class that keeps the block operation's percent, a
 * short, in a public field.
 */
namespace AxMibeLix
{
    public delegate void _IAudioEditor2Events_BlockOperationEventHandler(object sender, _IAudioEditor2Events_BlockOperationEvent e);

    public class _IAudioEditor2Events_BlockOperationEvent
    {
        
        public short percent;
        
        public _IAudioEditor2Events_BlockOperationEvent(short percent)
        {
            this.percent = percent;
        }
    }
}

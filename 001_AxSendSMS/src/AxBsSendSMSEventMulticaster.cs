/*
 * Receives the Unload callback of the implemented interface and relays it to the owning
 * AxBsSendSMS through RaiseOnUnload, passing the parent as sender with fresh EventArgs.
 */
namespace AxSendSMS
{
    /// <summary>
    /// No class interface is generated, so COM clients reach this object only through the
    /// interfaces it implements.
    /// </summary>
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class AxBsSendSMSEventMulticaster : SendSMS.__BsSendSMS
    {
        private AxBsSendSMS parent;
        public AxBsSendSMSEventMulticaster(AxBsSendSMS parent)
        {
            this.parent = parent;
        }
        public virtual void Unload()
        {
            parent.RaiseOnUnload(parent, new System.EventArgs());
        }
    }
}

/*
 * Declares the managed bindings for a COM component that offers login, submission, URL encoding
 * and string decryption calls, plus a single Unload event. Creating a BsSendSMS makes the runtime
 * instantiate BsSendSMSClass by its class GUID. Each call then passes to the COM object through
 * the interface slots or dispatch IDs declared here. Subscribing to Unload goes through
 * __BsSendSMS_Event, whose attribute names the source interface and an event provider type. The
 * sink helper implements that source interface, so an Unload raised by the component lands in the
 * helper and is forwarded to its stored delegate.
 */
namespace SendSMS {
    /// <summary>
    /// Receives the component's outgoing Unload call and relays it to one managed delegate. COM can
    /// call it because it implements the dispatch source interface. It is sealed and hidden from
    /// type-library browsers. ClassInterfaceType.None means no extra class interface is produced
    /// for it, so COM sees only __BsSendSMS.
    /// </summary>
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public sealed class __BsSendSMS_SinkHelper : SendSMS.__BsSendSMS {
        /// <summary>
        /// The only handler this sink calls; while it is null, incoming Unload calls have no
        /// effect.
        /// </summary>
        public SendSMS.__BsSendSMS_UnloadEventHandler m_UnloadDelegate;
        /// <summary>
        /// Connection cookie kept alongside the delegate; the constructor sets it to zero and this
        /// class only stores it.
        /// </summary>
        public int m_dwCookie;
        /// <summary>
        /// Called by the component through dispatch ID 1 of __BsSendSMS. If no delegate is
        /// attached, the call returns without doing anything, so a sink that is created but not yet
        /// wired does not throw here. An exception raised by the delegate propagates out of this
        /// method to its caller.
        /// </summary>
        public void Unload() {
            if (m_UnloadDelegate != null) {
                m_UnloadDelegate();
                return;
            }
        }
        /// <summary>
        /// Internal, so only code in this assembly can create a sink; it starts with no delegate
        /// and a zero cookie, so Unload does nothing until a delegate is assigned.
        /// </summary>
        internal __BsSendSMS_SinkHelper() {
            m_dwCookie = 0;
            m_UnloadDelegate = null;
        }
    }
    /// <summary>
    /// Runtime-backed class: its Guid is the class ID used to create the COM object. Every member
    /// is extern, so each call is forwarded to that object instead of running in managed code.
    /// ComSourceInterfaces names __BsSendSMS as the outgoing interface, using a null-separated list
    /// that ends in a double null, which is how the runtime links the Unload event to it.
    /// </summary>
    [System.Runtime.InteropServices.ComImport]
    [System.Runtime.InteropServices.Guid("46C82DE8-4A7F-4C24-9064-09FB641AD01A")]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FControl)]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.ComSourceInterfaces("SendSMS.__BsSendSMS\0\0")]
    public class BsSendSMSClass : SendSMS._BsSendSMS, SendSMS.BsSendSMS,
        SendSMS.__BsSendSMS_Event {
        /// <summary>
        /// Uses the same dispatch ID as Login in _BsSendSMS and BsSendSMS___v0, so late-bound and
        /// early-bound calls reach the same member; the bool comes back from the component as is.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(
            System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809389)]
        extern public virtual bool Login();
        /// <summary>
        /// Takes no arguments and shares its dispatch ID with SubmitSMS in both interfaces; the
        /// bool result is the component's own.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(
            System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809392)]
        extern public virtual bool SubmitSMS();
        /// <summary>
        /// The argument is marshaled in and out as a BSTR by reference, so the component may
        /// replace the caller's string as well as returning a separate string; callers should not
        /// assume their variable is left untouched.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(
            System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809408)]
        [return: System.Runtime.InteropServices.MarshalAs(
            System.Runtime.InteropServices.UnmanagedType.BStr)]
        extern public virtual string URLEncode(
            [System.Runtime.InteropServices.In]
            [System.Runtime.InteropServices.MarshalAs(
                System.Runtime.InteropServices.UnmanagedType.BStr)]
            [System.Runtime.InteropServices.Out] ref string sRawURL);
        /// <summary>
        /// The input travels in one direction only, as a BSTR, and the result comes back as a new
        /// BSTR converted to a managed string, so the caller's variable keeps its value.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(
            System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809409)]
        [return: System.Runtime.InteropServices.MarshalAs(
            System.Runtime.InteropServices.UnmanagedType.BStr)]
        extern public virtual string DecryptString(
            [System.Runtime.InteropServices.In]
            [System.Runtime.InteropServices.MarshalAs(
                System.Runtime.InteropServices.UnmanagedType.BStr)] string strIn);
        /// <summary>
        /// The runtime handles add and remove through the __BsSendSMS_Event mapping rather than
        /// through a managed field, so subscribing is what connects a handler to the component's
        /// source interface.
        /// </summary>
        public virtual extern event SendSMS.__BsSendSMS_UnloadEventHandler Unload;
    }
    /// <summary>
    /// Hidden interface that carries the component's string properties together with the same four
    /// methods. Reaching it means casting the COM object, which queries for this GUID. No
    /// InterfaceType is given, so the runtime treats it as dual and binds members by declaration
    /// order; moving any property or method would shift the slots.
    /// </summary>
    [System.Runtime.InteropServices.ComImport]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [System.Runtime.InteropServices.Guid("BCE2A5FF-769D-4690-979C-66C68F6C754B")]
    public interface BsSendSMS___v0 {
        /// <summary>
        /// Read-only from managed code: only a getter is declared, so assigning to it will not
        /// compile.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1745027111)]
        string IsRememberPwd {
            [System.Runtime.CompilerServices.MethodImpl(
                System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1745027111)]
            [return: System.Runtime.InteropServices.MarshalAs(
                System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
        }
        [System.Runtime.InteropServices.DispId(1745027110)]
        string IsRememberID {
            [System.Runtime.CompilerServices.MethodImpl(
                System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1745027110)]
            [return: System.Runtime.InteropServices.MarshalAs(
                System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
        }
        /// <summary>
        /// Readable and writable; both accessors share one dispatch ID, as COM property get and put
        /// do.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1745027109)]
        string TemplatePath {
            [System.Runtime.CompilerServices.MethodImpl(
                System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1745027109)]
            [return: System.Runtime.InteropServices.MarshalAs(
                System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
            [System.Runtime.CompilerServices.MethodImpl(
                System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1745027109)]
            [param: System.Runtime.InteropServices.In]
            [param: System.Runtime.InteropServices.MarshalAs(
                System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }
        /// <summary>
        /// Write-only: there is no getter, so the value cannot be read back through this interface.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1745027108)]
        string LogoFilePath {
            [System.Runtime.CompilerServices.MethodImpl(
                System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1745027108)]
            [param: System.Runtime.InteropServices.In]
            [param: System.Runtime.InteropServices.MarshalAs(
                System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }
        /// <summary>
        /// The get and put accessors both pass the value as a BSTR under the same dispatch ID.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1745027107)]
        string UserID {
            [System.Runtime.CompilerServices.MethodImpl(
                System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1745027107)]
            [return: System.Runtime.InteropServices.MarshalAs(
                System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
            [System.Runtime.CompilerServices.MethodImpl(
                System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1745027107)]
            [param: System.Runtime.InteropServices.In]
            [param: System.Runtime.InteropServices.MarshalAs(
                System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }
        [System.Runtime.InteropServices.DispId(1745027106)]
        string Password {
            [System.Runtime.CompilerServices.MethodImpl(
                System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1745027106)]
            [return: System.Runtime.InteropServices.MarshalAs(
                System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
            [System.Runtime.CompilerServices.MethodImpl(
                System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1745027106)]
            [param: System.Runtime.InteropServices.In]
            [param: System.Runtime.InteropServices.MarshalAs(
                System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }
        [System.Runtime.InteropServices.DispId(1745027105)]
        string PhoneNos {
            [System.Runtime.CompilerServices.MethodImpl(
                System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1745027105)]
            [return: System.Runtime.InteropServices.MarshalAs(
                System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
            [System.Runtime.CompilerServices.MethodImpl(
                System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1745027105)]
            [param: System.Runtime.InteropServices.In]
            [param: System.Runtime.InteropServices.MarshalAs(
                System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }
        [System.Runtime.InteropServices.DispId(1745027104)]
        string MsgText {
            [System.Runtime.CompilerServices.MethodImpl(
                System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1745027104)]
            [return: System.Runtime.InteropServices.MarshalAs(
                System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
            [System.Runtime.CompilerServices.MethodImpl(
                System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1745027104)]
            [param: System.Runtime.InteropServices.In]
            [param: System.Runtime.InteropServices.MarshalAs(
                System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }
        /// <summary>
        /// Same dispatch ID as BsSendSMSClass.Login, so a dispatch call made through either type
        /// reaches the same member.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(
            System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809389)]
        bool Login();
        [System.Runtime.CompilerServices.MethodImpl(
            System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809392)]
        bool SubmitSMS();
        /// <summary>
        /// The string is passed by reference in both directions here as well, matching the class
        /// and _BsSendSMS declarations.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(
            System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809408)]
        [return: System.Runtime.InteropServices.MarshalAs(
            System.Runtime.InteropServices.UnmanagedType.BStr)]
        string URLEncode(
            [System.Runtime.InteropServices.In]
            [System.Runtime.InteropServices.MarshalAs(
                System.Runtime.InteropServices.UnmanagedType.BStr)]
            [System.Runtime.InteropServices.Out] ref string sRawURL);
        [System.Runtime.CompilerServices.MethodImpl(
            System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809409)]
        [return: System.Runtime.InteropServices.MarshalAs(
            System.Runtime.InteropServices.UnmanagedType.BStr)]
        string DecryptString(
            [System.Runtime.InteropServices.In]
            [System.Runtime.InteropServices.MarshalAs(
                System.Runtime.InteropServices.UnmanagedType.BStr)] string strIn);
        /// <summary>
        /// Declared after the methods, so in vtable order it follows DecryptString; like
        /// LogoFilePath it has only a setter.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1745027138)]
        string ScheduleTime {
            [System.Runtime.CompilerServices.MethodImpl(
                System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1745027138)]
            [param: System.Runtime.InteropServices.In]
            [param: System.Runtime.InteropServices.MarshalAs(
                System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }
    }
    /// <summary>
    /// Default interface of the class, dual and non-extensible. Calls can go through the vtable in
    /// declaration order or through IDispatch by these dispatch IDs. It shares its GUID with
    /// BsSendSMS. Reordering these four members would shift vtable slots and send calls to the
    /// wrong function.
    /// </summary>
    [System.Runtime.InteropServices.ComImport]
    [System.Runtime.InteropServices.TypeLibType(
        System.Runtime.InteropServices.TypeLibTypeFlags.FHidden
        | System.Runtime.InteropServices.TypeLibTypeFlags.FDual
        | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible
        | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.Guid("08FB77AA-3271-46A3-B5F1-562EF1C04291")]
    public interface _BsSendSMS {
        [System.Runtime.CompilerServices.MethodImpl(
            System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809389)]
        bool Login();
        [System.Runtime.CompilerServices.MethodImpl(
            System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809392)]
        bool SubmitSMS();
        [System.Runtime.CompilerServices.MethodImpl(
            System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809408)]
        [return: System.Runtime.InteropServices.MarshalAs(
            System.Runtime.InteropServices.UnmanagedType.BStr)]
        string URLEncode(
            [System.Runtime.InteropServices.In]
            [System.Runtime.InteropServices.MarshalAs(
                System.Runtime.InteropServices.UnmanagedType.BStr)]
            [System.Runtime.InteropServices.Out] ref string sRawURL);
        [System.Runtime.CompilerServices.MethodImpl(
            System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809409)]
        [return: System.Runtime.InteropServices.MarshalAs(
            System.Runtime.InteropServices.UnmanagedType.BStr)]
        string DecryptString(
            [System.Runtime.InteropServices.In]
            [System.Runtime.InteropServices.MarshalAs(
                System.Runtime.InteropServices.UnmanagedType.BStr)] string strIn);
    }
    /// <summary>
    /// Outgoing interface that the component calls back on. InterfaceIsIDispatch means calls arrive
    /// through Invoke keyed by dispatch ID, so only the ID of Unload matters, not its position.
    /// </summary>
    [System.Runtime.InteropServices.ComImport]
    [System.Runtime.InteropServices.InterfaceType(
        System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    [System.Runtime.InteropServices.TypeLibType(
        System.Runtime.InteropServices.TypeLibTypeFlags.FHidden
        | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible
        | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.Guid("7C90400D-1419-424A-BCA2-10E032143183")]
    public interface __BsSendSMS {
        /// <summary>
        /// PreserveSig keeps the void signature exactly as declared, so the runtime does not turn
        /// an HRESULT into an exception.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(
            System.Runtime.CompilerServices.MethodImplOptions.PreserveSig
            | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1)]
        void Unload();
    }
    /// <summary>
    /// Handler type for Unload, with no arguments and no return value; ComVisible(false) keeps it
    /// out of what COM sees.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void __BsSendSMS_UnloadEventHandler();
    /// <summary>
    /// Interface that managed code instantiates: the CoClass attribute lets new BsSendSMS() create
    /// a BsSendSMSClass. Because this interface inherits both, the result offers the _BsSendSMS
    /// methods and the Unload event.
    /// </summary>
    [System.Runtime.InteropServices.ComImport]
    [System.Runtime.InteropServices.Guid("08FB77AA-3271-46A3-B5F1-562EF1C04291")]
    [System.Runtime.InteropServices.CoClass(typeof(SendSMS.BsSendSMSClass))]
    public interface BsSendSMS : SendSMS._BsSendSMS, SendSMS.__BsSendSMS_Event {
    }
    /// <summary>
    /// Maps the managed Unload event onto the __BsSendSMS source interface, with the named provider
    /// type handling add and remove for each object.
    /// </summary>
    [System.Runtime.InteropServices.ComEventInterface(typeof(SendSMS.__BsSendSMS), typeof(SendSMS.__BsSendSMS_EventProvider))]
    [System.Runtime.InteropServices.ComVisible(false)]
    public interface __BsSendSMS_Event {
        /// <summary>
        /// Each subscription passes a handler with no arguments, which runs when the component
        /// calls Unload on its source interface.
        /// </summary>
        event SendSMS.__BsSendSMS_UnloadEventHandler Unload;
    }
}

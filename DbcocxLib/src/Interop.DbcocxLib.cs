/*
 * Declares the .NET bindings for a COM control, so managed code can create it, call its three
 * dispatch methods and receive its two click events. Callers create it through the Dbcocx
 * interface, which the CoClass attribute maps to DbcocxClass. The runtime then activates the COM
 * object by GUID and routes each call through IDispatch by the method's DispId. Events travel the
 * other way: the control calls _DDbcocxEvents methods on a _DDbcocxEvents_SinkHelper, which passes
 * them on to the managed delegates stored in its fields.
 */
namespace DbcocxLib
{
    using System.Diagnostics.CodeAnalysis;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using System.Security;
    
    
    /// <summary>
    /// Writing new Dbcocx() in C# creates a DbcocxClass instance, because the CoClass attribute
    /// names that class and both types share one GUID.
    /// </summary>
    [System.Runtime.InteropServices.CoClassAttribute(typeof(DbcocxClass))]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [System.Runtime.InteropServices.GuidAttribute("2F9B9B40-169A-101C-9732-0080C8103415")]
    public interface Dbcocx : _DDbcocx {
    }

    /// <summary>
    /// Links the source interface to the sink helper type, so the runtime's event provider knows
    /// which sink to connect for this event interface; this interface itself declares no event
    /// members.
    /// </summary>
    [System.Runtime.InteropServices.ComEventInterfaceAttribute(typeof(_DDbcocxEvents), typeof(_DDbcocxEvents_SinkHelper))]
    public interface _DDbcocxEvents_Event {
    }

    /// <summary>
    /// Dispatch-only: calls go through IDispatch::Invoke by DispId, so the DispId values, not
    /// member order or names, must match the control.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    [System.Runtime.InteropServices.GuidAttribute("2F9B9B41-169A-101C-9732-0080C8103415")]
    public interface _DDbcocx {

        /// <summary>
        /// Negative DispIds are the standard reserved dispatch IDs of OLE Automation rather than
        /// ones specific to this control.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-550)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Refresh();

        /// <summary>
        /// Dispatched under DispId 25; the meaning of itype and of the returned short is defined by
        /// the control.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(25)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        short CodeInfo(short itype);

        [System.Runtime.InteropServices.DispIdAttribute(-552)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void AboutBox();
    }

    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    [System.Runtime.InteropServices.GuidAttribute("2F9B9B42-169A-101C-9732-0080C8103415")]
    public interface _DDbcocxEvents {

        /// <summary>
        /// X, Y and Caption are passed by reference, so changes a handler makes can flow back to
        /// the control; Caption is marshaled as a BSTR.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void ClickIn(ref float X, ref float Y, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string Caption);

        [System.Runtime.InteropServices.DispIdAttribute(2)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void ClickOut();
    }

    /// <summary>
    /// Hidden from COM; used only on the managed side to hold ClickIn handlers.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _DDbcocxEvents_ClickInEventHandler(ref float X, ref float Y, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string Caption);

    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _DDbcocxEvents_ClickOutEventHandler();

    /// <summary>
    /// The string lists source interfaces by name, each ended by a null character, with an extra
    /// null closing the list.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [System.Runtime.InteropServices.GuidAttribute("2F9B9B40-169A-101C-9732-0080C8103415")]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.ComSourceInterfacesAttribute("DbcocxLib._DDbcocxEvents\0\0")]
    public class DbcocxClass : _DDbcocx, Dbcocx, _DDbcocxEvents_Event {
        
        #region _DDbcocx Implementation
        /// <summary>
        /// extern with InternalCall means there is no managed body; the runtime forwards the call
        /// to the COM object.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-550)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Refresh();
        
        [System.Runtime.InteropServices.DispIdAttribute(25)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern short CodeInfo(short itype);
        
        [System.Runtime.InteropServices.DispIdAttribute(-552)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void AboutBox();
        #endregion
    }

    /// <summary>
    /// Receives event calls from the control and relays each one to the matching managed delegate.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class _DDbcocxEvents_SinkHelper : _DDbcocxEvents {      
        public _DDbcocxEvents_ClickInEventHandler m_ClickInDelegate;
        public _DDbcocxEvents_ClickOutEventHandler m_ClickOutDelegate;
        public int m_dwCookie;

        /// <summary>
        /// Internal, so only code in this assembly can create a sink; it starts with no handlers
        /// and a zero cookie.
        /// </summary>
        internal _DDbcocxEvents_SinkHelper() {
            this.m_dwCookie = 0;
            this.m_ClickInDelegate = null;
            this.m_ClickOutDelegate = null;
        }

        /// <summary>
        /// With no handler assigned the event is dropped; otherwise the same ref variables are
        /// passed on, so a handler's edits reach the caller.
        /// </summary>
        public void ClickIn(ref float a, ref float b, ref string c) {
            if ((this.m_ClickInDelegate != null)) {
                this.m_ClickInDelegate(ref a, ref b, ref c);
            }
        }
        
        /// <summary>
        /// Does nothing when no ClickOut handler is set.
        /// </summary>
        public void ClickOut() {
            if ((this.m_ClickOutDelegate != null)) {
                this.m_ClickOutDelegate();
            }
        }
    }
}

/*
 * Lets .NET code call a COM control through its dispatch interface and receive its two events,
 * ImageExist and DixleStatus. DixeldClass is the creatable coclass: the runtime supplies each
 * extern method body and forwards the call to the COM object by DispId. Events go the other way.
 * The driver calls _DDixeldEvents on a sink, and _DDixeldEvents_SinkHelper passes each call on to
 * the delegate stored for that event. The delegate types have the same parameters as the event
 * methods, so arguments pass through unchanged.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace DorleBex
{
    /// <summary>
    /// ClassInterfaceType.None means no class interface is generated, so COM sees this sink only
    /// through _DDixeldEvents; FHidden keeps it out of type library browsers.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class _DDixeldEvents_SinkHelper : _DDixeldEvents
    {
        /// <summary>
        /// Holds the handler for ImageExist; it stays null until something assigns it, and the sink
        /// then ignores that event.
        /// </summary>
        public _DDixeldEvents_ImageExistEventHandler m_ImageExistDelegate;
        /// <summary>
        /// Holds the handler for DixleStatus; it is null until assigned, in the same way as
        /// m_ImageExistDelegate.
        /// </summary>
        public _DDixeldEvents_DixleStatusEventHandler m_DixleStatusDelegate;
        /// <summary>
        /// Starts at 0 and is not read by the sink's own methods; it is the slot kept for this
        /// sink's connection-point cookie.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// Called by the driver through _DDixeldEvents (DispId 1); the string argument is passed on
        /// without change.
        /// </summary>
        public void ImageExist(string a)
        {
            // With no handler assigned the call returns without doing anything, so the event is
            // dropped rather than raising a NullReferenceException inside the COM callback.
            if (m_ImageExistDelegate != null)
            {
                m_ImageExistDelegate(a);
            }
        }

        /// <summary>
        /// Called by the driver through _DDixeldEvents (DispId 2); the status value is forwarded
        /// untouched, and nothing here interprets it.
        /// </summary>
        public void DixleStatus(int a)
        {
            if (m_DixleStatusDelegate != null)
            {
                m_DixleStatusDelegate(a);
            }
        }

        /// <summary>
        /// Internal, so only this assembly can create sinks; every sink starts with no handlers and
        /// a cookie of 0.
        /// </summary>
        internal _DDixeldEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_ImageExistDelegate = null;
            this.m_DixleStatusDelegate = null;
        }
    }

    [ComImport, Guid("4E0228AE-3E5D-11D1-B0B2-006052024E07"), ComSourceInterfaces("DorleBex._DDixeldEvents\0\0"), TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FControl), ClassInterface(ClassInterfaceType.None)]
    public partial class DixeldClass : _DDixeld, Dixeld, _DDixeldEvents_Event
    {
        /// <summary>
        /// MethodCodeType.Runtime with InternalCall means the CLR supplies the body and routes the
        /// call to the COM object. PreserveSig keeps the signature as written, so the int comes
        /// back as the call's result instead of being turned into an exception by the marshaler.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(2)]
        public virtual extern int OpenDriver(int options, [In, MarshalAs(UnmanagedType.BStr)] string workDir);
        /// <summary>
        /// Dispatch calls are matched by DispId, not by order or name, so each DispId here must
        /// equal the one on the same method in _DDixeld.
        /// </summary>
        [DispId(3), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int CloseDriver();
        [DispId(4), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetDriverVersion();
        /// <summary>
        /// The path string is marshaled as a BSTR, an in-only copy; StoreImage16 and StoreImage2
        /// marshal their strings the same way.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(5)]
        public virtual extern int StoreImage([In, MarshalAs(UnmanagedType.BStr)] string szImageStore);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(6)]
        public virtual extern int GetImageSize();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(7)]
        public virtual extern int GetPixelSize();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(8)]
        public virtual extern int GetPixelDepth();
        [DispId(9), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int StoreImage16([In, MarshalAs(UnmanagedType.BStr)] string szImageStore);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(10)]
        public virtual extern int GetPixelDepth16();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(11)]
        public virtual extern int DiscardImage();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(12)]
        public virtual extern int SetOptions(int options);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(13)]
        public virtual extern int ResetOptions(int options);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(14)]
        public virtual extern void DixelDialog();
        [DispId(15), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int RestrictHostName([In, MarshalAs(UnmanagedType.BStr)] string hostName);
        /// <summary>
        /// DispIds written in hex here, 0x10 through 0x13, are 16 to 19 and continue the decimal
        /// run from 15 up to 20 on StoreImage2.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x10)]
        public virtual extern void GetDixelStatus();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x11)]
        public virtual extern void SetDixelStatus(int lStatus);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x12)]
        public virtual extern int Dormant(bool bOn);
        [DispId(0x13), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string SetParameter([In, MarshalAs(UnmanagedType.BStr)] string szParameter);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(20)]
        public virtual extern int StoreImage2([In, MarshalAs(UnmanagedType.BStr)] string szImageStore, [In, MarshalAs(UnmanagedType.BStr)] string szFileFormat);
        /// <summary>
        /// Adding or removing a handler is handled by the runtime through the event provider named
        /// on _DDixeldEvents_Event, not by code in this class.
        /// </summary>
        public virtual extern event _DDixeldEvents_ImageExistEventHandler ImageExist;
        public virtual extern event _DDixeldEvents_DixleStatusEventHandler DixleStatus;
    }

    /// <summary>
    /// The class interface of DixeldClass: the driver's methods and its events in one type.
    /// </summary>
    [ComImport, Guid("4E0228AC-3E5D-11D1-B0B2-006052024E07"), CoClass(typeof(DixeldClass))]
    public interface Dixeld : _DDixeld, _DDixeldEvents_Event
    {
    }

    /// <summary>
    /// The managed face of the event interface _DDixeldEvents; its provider advises a sink on the
    /// driver's connection point for every handler added.
    /// </summary>
    [ComEventInterface(typeof(_DDixeldEvents), typeof(_DDixeldEvents_EventProvider)), TypeLibType(TypeLibTypeFlags.FHidden), ComVisible(false)]
    public interface _DDixeldEvents_Event
    {
        /// <summary>
        /// Each event matches one method of _DDixeldEvents by its delegate's parameters: ImageExist
        /// takes a string, DixleStatus an int.
        /// </summary>
        event _DDixeldEvents_ImageExistEventHandler ImageExist;
        event _DDixeldEvents_DixleStatusEventHandler DixleStatus;
    }

    /// <summary>
    /// Has the same Guid as Dixeld, so the coclass interface and this dispatch interface are one
    /// COM interface seen from two managed types.
    /// </summary>
    [ComImport, InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FHidden), Guid("4E0228AC-3E5D-11D1-B0B2-006052024E07")]
    public interface _DDixeld
    {
        /// <summary>
        /// InterfaceIsIDispatch makes every call go through IDispatch::Invoke with the DispId
        /// below, so a wrong DispId calls a different driver method instead of failing to compile.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(2)]
        int OpenDriver(int options, [In, MarshalAs(UnmanagedType.BStr)] string workDir);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(3)]
        int CloseDriver();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(4)]
        int GetDriverVersion();
        [DispId(5), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int StoreImage([In, MarshalAs(UnmanagedType.BStr)] string szImageStore);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(6)]
        int GetImageSize();
        [DispId(7), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int GetPixelSize();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(8)]
        int GetPixelDepth();
        [DispId(9), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int StoreImage16([In, MarshalAs(UnmanagedType.BStr)] string szImageStore);
        [DispId(10), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int GetPixelDepth16();
        [DispId(11), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int DiscardImage();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(12)]
        int SetOptions(int options);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(13)]
        int ResetOptions(int options);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(14)]
        void DixelDialog();
        [DispId(15), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int RestrictHostName([In, MarshalAs(UnmanagedType.BStr)] string hostName);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x10)]
        void GetDixelStatus();
        [DispId(0x11), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SetDixelStatus(int lStatus);
        [DispId(0x12), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int Dormant(bool bOn);
        /// <summary>
        /// Both the argument and the result cross as BSTRs; the returned BSTR is converted to a
        /// managed string.
        /// </summary>
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x13)]
        string SetParameter([In, MarshalAs(UnmanagedType.BStr)] string szParameter);
        /// <summary>
        /// DispId 20 is the highest here; the methods use 2 through 20, and DispId 1 is not used by
        /// any method of this interface.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(20)]
        int StoreImage2([In, MarshalAs(UnmanagedType.BStr)] string szImageStore, [In, MarshalAs(UnmanagedType.BStr)] string szFileFormat);
    }

    /// <summary>
    /// This is the outgoing interface the driver calls. Its Guid differs from _DDixeld, and
    /// _DDixeldEvents_SinkHelper implements it to receive those calls.
    /// </summary>
    [ComImport, InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FDispatchable), Guid("4E0228AD-3E5D-11D1-B0B2-006052024E07")]
    public interface _DDixeldEvents
    {
        /// <summary>
        /// DispId 1 must match the DispId the driver uses when it raises this event, or the sink
        /// never sees the call.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(1)]
        void ImageExist([In, MarshalAs(UnmanagedType.BStr)] string hostName);
        /// <summary>
        /// DispId 2 here lives in the event interface's own numbering, separate from DispId 2 on
        /// OpenDriver in _DDixeld.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(2)]
        void DixleStatus(int lStatus);
    }

    /// <summary>
    /// ComVisible(false) keeps this delegate out of COM. Its single int parameter matches
    /// DixleStatus, so the sink can pass the value straight through.
    /// </summary>
    [ComVisible(false)]
    public delegate void _DDixeldEvents_DixleStatusEventHandler(int lStatus);

    /// <summary>
    /// The BSTR marshaling attribute matches the event method's parameter, so the string reaches
    /// the handler as an ordinary managed string.
    /// </summary>
    [ComVisible(false)]
    public delegate void _DDixeldEvents_ImageExistEventHandler([In, MarshalAs(UnmanagedType.BStr)] string hostName);
}

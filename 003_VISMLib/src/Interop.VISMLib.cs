/*
 * Lets .NET code drive a COM control: VisMClass sends a code string to the control as a BSTR
 * through Execute and can show its About box, and the control calls back through the _DVisMEvents
 * source interface with Executed or OnError. _DVisMEvents_EventProvider turns .NET event
 * subscriptions into COM connection-point advises. Each handler added gets its own
 * _DVisMEvents_SinkHelper, which is registered with the control's connection point and forwards
 * the callback to that one delegate. The connection point is looked up on the first subscription
 * and released when the last sink is removed, so the helper list and the connection point are
 * either both set or both null.
 */
using System;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Security;

namespace VISMLib
{
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class _DVisMEvents_SinkHelper : _DVisMEvents
    {
        /// <summary>
        /// A helper has only one of these two delegates set, by add_Executed or add_OnError; the
        /// other stays null, so this sink ignores that event.
        /// </summary>
        public _DVisMEvents_ExecutedEventHandler m_ExecutedDelegate;
        public _DVisMEvents_OnErrorEventHandler m_OnErrorDelegate;
        /// <summary>
        /// Cookie returned by IConnectionPoint.Advise; the remove methods pass it to Unadvise to
        /// detach exactly this sink.
        /// </summary>
        public int m_dwCookie;
        /// <summary>
        /// Called by the control through the source interface; with no handler set, the call does
        /// nothing.
        /// </summary>
        public void Executed()
        {
            if (m_ExecutedDelegate != null)
            {
                m_ExecutedDelegate();
                return;
            }
        }

        public void OnError()
        {
            if (m_OnErrorDelegate != null)
            {
                m_OnErrorDelegate();
                return;
            }
        }

        /// <summary>
        /// Internal, so only code in this assembly, such as the event provider, creates sinks;
        /// every field starts cleared until Advise and the add methods fill them in.
        /// </summary>
        internal _DVisMEvents_SinkHelper()
        {
            m_dwCookie = 0;
            m_ExecutedDelegate = null;
            m_OnErrorDelegate = null;
        }
    }

    internal sealed partial class _DVisMEvents_EventProvider : _DVisMEvents_Event, IDisposable
    {
        /// <summary>
        /// Set once by the constructor; Init asks it for the connection point of the event
        /// interface.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer
                                            m_ConnectionPointContainer;
        /// <summary>
        /// Holds every advised sink of both events in subscription order; it is null before the
        /// first add and again after the last remove.
        /// </summary>
        private System.Collections.ArrayList
                                            m_aEventSinkHelpers;
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint
                                            m_ConnectionPoint;
        /// <summary>
        /// Finds the connection point and creates an empty helper list; the add methods call it
        /// under the lock, and only while m_ConnectionPoint is null.
        /// </summary>
        private void Init()
        {
            Guid eventInterfaceId = typeof(_DVisMEvents).GUID;
            m_ConnectionPointContainer.FindConnectionPoint(ref eventInterfaceId, out m_ConnectionPoint);
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        /// <summary>
        /// Each subscription gets a separate sink and cookie, even when the same delegate is added
        /// twice, so the control calls back once per subscription.
        /// </summary>
        public void add_Executed(_DVisMEvents_ExecutedEventHandler handler)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null)
                    Init();
                int cookie;
                _DVisMEvents_SinkHelper eventSinkHelper = new _DVisMEvents_SinkHelper();
                m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
                eventSinkHelper.m_dwCookie = cookie;
                eventSinkHelper.m_ExecutedDelegate = handler;
                // Kept so that remove_Executed can find the sink by its delegate and unadvise its
                // cookie.
                m_aEventSinkHelpers.Add(eventSinkHelper);
            }
        }

        /// <summary>
        /// Detaches only the first sink whose Executed delegate equals handler; an unknown handler
        /// or an empty subscription list leaves everything unchanged.
        /// </summary>
        public void remove_Executed(_DVisMEvents_ExecutedEventHandler handler)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers == null)
                    return;
                int count = m_aEventSinkHelpers.Count;
                for (int i = 0; i < count; ++i)
                {
                    _DVisMEvents_SinkHelper sinkHelper = (_DVisMEvents_SinkHelper)m_aEventSinkHelpers[i];
                    if (sinkHelper.m_ExecutedDelegate != null && sinkHelper.m_ExecutedDelegate.Equals(handler))
                    {
                        m_aEventSinkHelpers.RemoveAt(i);
                        m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                        // count was read before RemoveAt, so count <= 1 means the list has just
                        // become empty. For example, with one sink count is 1, that sink is
                        // removed, and the connection point is released, so the next add runs Init
                        // again.
                        if (count <= 1)
                        {
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                }
            }
        }

        /// <summary>
        /// Works like add_Executed but stores the handler in m_OnErrorDelegate; sinks for both
        /// events share one list and one connection point.
        /// </summary>
        public void add_OnError(_DVisMEvents_OnErrorEventHandler handler)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null)
                    Init();
                int cookie;
                _DVisMEvents_SinkHelper eventSinkHelper = new _DVisMEvents_SinkHelper();
                m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
                eventSinkHelper.m_dwCookie = cookie;
                eventSinkHelper.m_OnErrorDelegate = handler;
                m_aEventSinkHelpers.Add(eventSinkHelper);
            }
        }

        /// <summary>
        /// Sinks added for Executed are skipped because their m_OnErrorDelegate is null; the shared
        /// connection point is released only when no sinks of either event remain.
        /// </summary>
        public void remove_OnError(_DVisMEvents_OnErrorEventHandler handler)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers == null)
                    return;
                int count = m_aEventSinkHelpers.Count;
                for (int i = 0; i < count; ++i)
                {
                    _DVisMEvents_SinkHelper sinkHelper = (_DVisMEvents_SinkHelper)m_aEventSinkHelpers[i];
                    if (sinkHelper.m_OnErrorDelegate != null && sinkHelper.m_OnErrorDelegate.Equals(handler))
                    {
                        m_aEventSinkHelpers.RemoveAt(i);
                        m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                        if (count <= 1)
                        {
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                }
            }
        }

        /// <summary>
        /// The container must implement IConnectionPointContainer; otherwise this cast throws
        /// InvalidCastException here rather than at the first subscription.
        /// </summary>
        public _DVisMEvents_EventProvider(Object container)
        {
            m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)container;
        }

        public void Dispose()
        {
            Finalize();
            GC.SuppressFinalize(this);
        }
    }

    // COM class wrapper: VISMLib.VisM
    [ComImport]
    [DefaultMember("_VALUE")]
    [Guid("88F75483-0574-11D0-8085-0000C0BD354B")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FControl)]
    [ComSourceInterfaces("VISMLib._DVisMEvents\0\0")]
    [ClassInterface(ClassInterfaceType.None)]
    public class VisMClass : _DVisM, VisM, _DVisMEvents_Event
    {
        /// <summary>
        /// Sends Code to the control under dispatch id 0x1a; nothing is returned, and the control
        /// reports the outcome through the Executed and OnError events.
        /// </summary>
        [DispId(0x1a)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void Execute([MarshalAs(UnmanagedType.BStr)] string Code);

        /// <summary>
        /// -552 is the standard COM dispatch id for showing a control's About box.
        /// </summary>
        [DispId(-552)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void AboutBox();

        [DispId(14)]
        public virtual extern string Code { [return: MarshalAs(UnmanagedType.BStr)] get; [param: MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(15)]
        public virtual extern int Error { get; set; }
        [DispId(16)]
        public virtual extern string ErrorName { [return: MarshalAs(UnmanagedType.BStr)] get; [param: MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(17)]
        public virtual extern int Interval { get; set; }
        [DispId(18)]
        public virtual extern string NameSpace { [return: MarshalAs(UnmanagedType.BStr)] get; [param: MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(1)]
        public virtual extern object P1 { [return: MarshalAs(UnmanagedType.Struct)] get; [param: MarshalAs(UnmanagedType.Struct)] set; }
        [DispId(2)]
        public virtual extern object P2 { [return: MarshalAs(UnmanagedType.Struct)] get; [param: MarshalAs(UnmanagedType.Struct)] set; }
        [DispId(3)]
        public virtual extern object P3 { [return: MarshalAs(UnmanagedType.Struct)] get; [param: MarshalAs(UnmanagedType.Struct)] set; }
        [DispId(4)]
        public virtual extern object P4 { [return: MarshalAs(UnmanagedType.Struct)] get; [param: MarshalAs(UnmanagedType.Struct)] set; }
        [DispId(5)]
        public virtual extern object P5 { [return: MarshalAs(UnmanagedType.Struct)] get; [param: MarshalAs(UnmanagedType.Struct)] set; }
        [DispId(6)]
        public virtual extern object P6 { [return: MarshalAs(UnmanagedType.Struct)] get; [param: MarshalAs(UnmanagedType.Struct)] set; }
        [DispId(7)]
        public virtual extern object P7 { [return: MarshalAs(UnmanagedType.Struct)] get; [param: MarshalAs(UnmanagedType.Struct)] set; }
        [DispId(8)]
        public virtual extern object P8 { [return: MarshalAs(UnmanagedType.Struct)] get; [param: MarshalAs(UnmanagedType.Struct)] set; }
        [DispId(9)]
        public virtual extern object P9 { [return: MarshalAs(UnmanagedType.Struct)] get; [param: MarshalAs(UnmanagedType.Struct)] set; }
        [DispId(10)]
        public virtual extern object PLIST { [return: MarshalAs(UnmanagedType.Struct)] get; [param: MarshalAs(UnmanagedType.Struct)] set; }
        [DispId(19)]
        public virtual extern int TimeOut { get; set; }
        [DispId(20)]
        public virtual extern object VALUE { [return: MarshalAs(UnmanagedType.Struct)] get; [param: MarshalAs(UnmanagedType.Struct)] set; }
        [DispId(11)]
        public virtual extern object P0 { [return: MarshalAs(UnmanagedType.Struct)] get; [param: MarshalAs(UnmanagedType.Struct)] set; }
        [DispId(21)]
        public virtual extern short ExecFlag { get; set; }
        [DispId(22)]
        public virtual extern object PDELIM { [return: MarshalAs(UnmanagedType.Struct)] get; [param: MarshalAs(UnmanagedType.Struct)] set; }
        [DispId(23)]
        public virtual extern string FormName { [return: MarshalAs(UnmanagedType.BStr)] get; [param: MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(24)]
        public virtual extern string ControlClasses { [return: MarshalAs(UnmanagedType.BStr)] get; [param: MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(25)]
        public virtual extern string MServer { [return: MarshalAs(UnmanagedType.BStr)] get; [param: MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(12)]
        public virtual extern bool ErrorTrap { get; set; }
        [DispId(13)]
        public virtual extern int LogMask { get; set; }
        [DispId(0)]
        public virtual extern object _VALUE { [return: MarshalAs(UnmanagedType.Struct)] get; [param: MarshalAs(UnmanagedType.Struct)] set; }

        public virtual extern event _DVisMEvents_ExecutedEventHandler Executed;
        public virtual extern event _DVisMEvents_OnErrorEventHandler OnError;
    }

    // Interface _DVisM
    [ComImport]
    [DefaultMember("_VALUE")]
    [Guid("88F75481-0574-11D0-8085-0000C0BD354B")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FHidden)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface _DVisM
    {
        /// <summary>
        /// Uses the same dispatch ids as VisMClass, so a call through this interface or through the
        /// class reaches the same control method.
        /// </summary>
        [DispId(0x1a)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Execute([MarshalAs(UnmanagedType.BStr)] string Code);

        [DispId(-552)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void AboutBox();

        [DispId(14)]
        string Code { [return: MarshalAs(UnmanagedType.BStr)] get; [param: MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(15)]
        int Error { get; set; }
        [DispId(16)]
        string ErrorName { [return: MarshalAs(UnmanagedType.BStr)] get; [param: MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(17)]
        int Interval { get; set; }
        [DispId(18)]
        string NameSpace { [return: MarshalAs(UnmanagedType.BStr)] get; [param: MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(1)]
        object P1 { [return: MarshalAs(UnmanagedType.Struct)] get; [param: MarshalAs(UnmanagedType.Struct)] set; }
        [DispId(2)]
        object P2 { [return: MarshalAs(UnmanagedType.Struct)] get; [param: MarshalAs(UnmanagedType.Struct)] set; }
        [DispId(3)]
        object P3 { [return: MarshalAs(UnmanagedType.Struct)] get; [param: MarshalAs(UnmanagedType.Struct)] set; }
        [DispId(4)]
        object P4 { [return: MarshalAs(UnmanagedType.Struct)] get; [param: MarshalAs(UnmanagedType.Struct)] set; }
        [DispId(5)]
        object P5 { [return: MarshalAs(UnmanagedType.Struct)] get; [param: MarshalAs(UnmanagedType.Struct)] set; }
        [DispId(6)]
        object P6 { [return: MarshalAs(UnmanagedType.Struct)] get; [param: MarshalAs(UnmanagedType.Struct)] set; }
        [DispId(7)]
        object P7 { [return: MarshalAs(UnmanagedType.Struct)] get; [param: MarshalAs(UnmanagedType.Struct)] set; }
        [DispId(8)]
        object P8 { [return: MarshalAs(UnmanagedType.Struct)] get; [param: MarshalAs(UnmanagedType.Struct)] set; }
        [DispId(9)]
        object P9 { [return: MarshalAs(UnmanagedType.Struct)] get; [param: MarshalAs(UnmanagedType.Struct)] set; }
        [DispId(10)]
        object PLIST { [return: MarshalAs(UnmanagedType.Struct)] get; [param: MarshalAs(UnmanagedType.Struct)] set; }
        [DispId(19)]
        int TimeOut { get; set; }
        [DispId(20)]
        object VALUE { [return: MarshalAs(UnmanagedType.Struct)] get; [param: MarshalAs(UnmanagedType.Struct)] set; }
        [DispId(11)]
        object P0 { [return: MarshalAs(UnmanagedType.Struct)] get; [param: MarshalAs(UnmanagedType.Struct)] set; }
        [DispId(21)]
        short ExecFlag { get; set; }
        [DispId(22)]
        object PDELIM { [return: MarshalAs(UnmanagedType.Struct)] get; [param: MarshalAs(UnmanagedType.Struct)] set; }
        [DispId(23)]
        string FormName { [return: MarshalAs(UnmanagedType.BStr)] get; [param: MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(24)]
        string ControlClasses { [return: MarshalAs(UnmanagedType.BStr)] get; [param: MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(25)]
        string MServer { [return: MarshalAs(UnmanagedType.BStr)] get; [param: MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(12)]
        bool ErrorTrap { get; set; }
        [DispId(13)]
        int LogMask { get; set; }
        [DispId(0)]
        object _VALUE { [return: MarshalAs(UnmanagedType.Struct)] get; [param: MarshalAs(UnmanagedType.Struct)] set; }
    }

    // COM coclass interface: VISMLib.VisM
    [ComImport]
    [Guid("88F75481-0574-11D0-8085-0000C0BD354B")]
    [CoClass(typeof(VisMClass))]
    public interface VisM : _DVisM, _DVisMEvents_Event
    {
    }

    // COM source interface declaration
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [Guid("88F75482-0574-11D0-8085-0000C0BD354B")]
    public interface _DVisMEvents
    {
        /// <summary>
        /// The control fires the events with dispatch ids 1 and 2; the sink helper implements this
        /// interface to receive them.
        /// </summary>
        [DispId(0x00000001)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Executed();

        [DispId(0x00000002)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OnError();

    }

    // Event interface VISMLib._DVisMEvents
    [ComVisible(false)]
    public delegate void _DVisMEvents_OnErrorEventHandler();

    /// <summary>
    /// Both delegates take no arguments, matching the parameterless event methods, so handlers get
    /// no details about the code that ran or the error.
    /// </summary>
    [ComVisible(false)]
    public delegate void _DVisMEvents_ExecutedEventHandler();

    // Events of VISMLib._DVisMEvents as .NET events
    [ComEventInterface(typeof(_DVisMEvents), typeof(_DVisMEvents_EventProvider))]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComVisible(false)]
    public interface _DVisMEvents_Event
    {
        event _DVisMEvents_ExecutedEventHandler Executed;
        event _DVisMEvents_OnErrorEventHandler OnError;
    }

    internal sealed partial class _DVisMEvents_EventProvider
    {
        event _DVisMEvents_ExecutedEventHandler _DVisMEvents_Event.Executed
        {
            add { add_Executed(value); }
            remove { remove_Executed(value); }
        }

        event _DVisMEvents_OnErrorEventHandler _DVisMEvents_Event.OnError
        {
            add { add_OnError(value); }
            remove { remove_OnError(value); }
        }

        /// <summary>
        /// Called by Dispose: unadvises every sink still registered and releases the connection
        /// point, so nothing stays advised on the control.
        /// </summary>
        public void Finalize()
        {
            lock (this)
            {
                if (m_ConnectionPoint == null)
                    return;
                foreach (_DVisMEvents_SinkHelper sinkHelper in m_aEventSinkHelpers)
                    m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
            }
        }
    }
}

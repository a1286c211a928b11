/*
 * Declares managed views of COM interfaces and enumerations, plus an event provider that links a
 * COM connection point to .NET delegates. The interfaces only pass raw IUnknown references and
 * ints in and out of native objects, and the enums are plain int constants. The provider locks on
 * itself for each add_ and remove_ method. The first add finds the connection point through Init,
 * advises a new sink helper, and keeps it with its cookie and delegate in a list. A remove
 * unadvises the first helper that holds an equal delegate for that event. When the last helper
 * goes, it releases the connection point, so the next add runs Init again.
 */
namespace ADODB {
    using System;
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;

    /// <summary>
    /// ComImport with Guid makes the runtime treat this as an existing COM interface with that
    /// identifier. InterfaceType 1 (InterfaceIsIUnknown) lays the members out in vtable order
    /// straight after IUnknown, with no IDispatch slots, so member order here must match the native
    /// layout.
    /// </summary>
    [ComImport]
    [Guid("00000517-0000-0010-8000-00AA006D2EA4")]
    [TypeLibType((short)512)]
    [InterfaceType((short)1)]
    public interface ADOCommandConstruction {
        /// <summary>
        /// With an IUnknown-only layout, calls go through the vtable slot, so the DispId is
        /// metadata only.
        /// </summary>
        [DispId(1610678272)]
        object OLEDBCommand {
            // InternalCall with MethodCodeType.Runtime means there is no managed body, and the
            // runtime forwards the call to the native slot. The returned IUnknown arrives as a
            // runtime-callable wrapper.
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [return: MarshalAs(UnmanagedType.IUnknown)]
            get;
            // The value is marshalled as an IUnknown pointer. A managed object passed here gets a
            // COM-callable wrapper, and null crosses as a null pointer.
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In]
            [param: MarshalAs(UnmanagedType.IUnknown)]
            set;
        }
    }

    /// <summary>
    /// Same IUnknown-only layout: the DSO getter, the Session getter, then WrapDSOandSession, in
    /// that slot order. Moving a member would shift which native method each call reaches.
    /// </summary>
    [ComImport]
    [InterfaceType((short)1)]
    [Guid("00000516-0000-0010-8000-00AA006D2EA4")]
    [TypeLibType((short)512)]
    public interface ADOConnectionConstruction15 {
        /// <summary>
        /// There is no setter, so from managed code this object can only be supplied together with
        /// the session through WrapDSOandSession.
        /// </summary>
        [DispId(1610678272)]
        object DSO {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [return: MarshalAs(UnmanagedType.IUnknown)]
            get;
        }
        /// <summary>
        /// Also read-only; the getter returns a runtime-callable wrapper over whatever IUnknown the
        /// native object hands back.
        /// </summary>
        [DispId(1610678273)]
        object Session {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [return: MarshalAs(UnmanagedType.IUnknown)]
            get;
        }
        /// <summary>
        /// Takes both objects in one call, each marked [In] and marshalled as IUnknown, so nothing
        /// is copied back to the caller.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void WrapDSOandSession([In] [MarshalAs(UnmanagedType.IUnknown)] object pDSO, [In] [MarshalAs(UnmanagedType.IUnknown)] object pSession);
    }

    /// <summary>
    /// A ComImport interface does not get its base interface's slots laid out for it. Every
    /// inherited member is therefore redeclared with new, so this interface's vtable starts with
    /// the same three slots, in the same order, as ADOConnectionConstruction15.
    /// </summary>
    [ComImport]
    [Guid("00000551-0000-0010-8000-00AA006D2EA4")]
    [TypeLibType((short)512)]
    [InterfaceType((short)1)]
    public interface ADOConnectionConstruction : ADOConnectionConstruction15 {
        /// <summary>
        /// new only hides the base declaration in C#. Through either interface type, this getter is
        /// the first slot after IUnknown.
        /// </summary>
        [DispId(1610678272)]
        new object DSO {
            // Same runtime-forwarded getter as the base one, returning an IUnknown wrapper.
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [return: MarshalAs(UnmanagedType.IUnknown)]
            get;
        }
        /// <summary>
        /// Second slot in both interfaces, matching the order in ADOConnectionConstruction15.
        /// </summary>
        [DispId(1610678273)]
        new object Session {
            // Forwarded to native code like the base getter.
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [return: MarshalAs(UnmanagedType.IUnknown)]
            get;
        }
        /// <summary>
        /// Declared after both getters to keep the base's slot order. Reordering only this
        /// interface would send calls to the wrong native method.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void WrapDSOandSession([In] [MarshalAs(UnmanagedType.IUnknown)] object pDSO, [In] [MarshalAs(UnmanagedType.IUnknown)] object pSession);
    }

    /// <summary>
    /// No InterfaceType attribute, so the runtime default (dual) applies. Its vtable therefore
    /// carries the IDispatch methods before these members, unlike the two connection interfaces
    /// above.
    /// </summary>
    [ComImport]
    [Guid("00000283-0000-0010-8000-00AA006D2EA4")]
    [TypeLibType((short)4608)]
    public interface ADORecordsetConstruction {
        /// <summary>
        /// The getter returns a wrapper over the native object's IUnknown, and the setter hands one
        /// in; no conversion happens beyond IUnknown marshalling.
        /// </summary>
        [DispId(1610743808)]
        object Rowset {
            // No managed body; the runtime calls the native getter directly.
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [return: MarshalAs(UnmanagedType.IUnknown)]
            get;
            // [In] IUnknown parameter: the reference is passed one way, and null crosses as a null
            // pointer.
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In]
            [param: MarshalAs(UnmanagedType.IUnknown)]
            set;
        }
        /// <summary>
        /// ComAliasName only records the type-library alias in metadata. The value always crosses
        /// as a 32-bit int, whatever the alias name.
        /// </summary>
        [DispId(1610743810)]
        [ComAliasName("ADODB.ADO_LONGPTR")]
        int Chapter {
            // The alias is repeated on the return value purely as metadata.
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [return: ComAliasName("ADODB.ADO_LONGPTR")]
            get;
            // The setter parameter carries the same alias and is still marshalled as a plain int.
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In]
            [param: ComAliasName("ADODB.ADO_LONGPTR")]
            set;
        }
        /// <summary>
        /// Follows the same IUnknown get/set pattern as Rowset, with its own slot after Chapter.
        /// </summary>
        [DispId(1610743812)]
        object RowPosition {
            // Returns a runtime-callable wrapper over the native object.
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [return: MarshalAs(UnmanagedType.IUnknown)]
            get;
            // One-way IUnknown parameter, like the Rowset setter.
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In]
            [param: MarshalAs(UnmanagedType.IUnknown)]
            set;
        }
    }

    /// <summary>
    /// Dual by default, like ADORecordsetConstruction, with Row then ParentRow in slot order.
    /// </summary>
    [ComImport]
    [Guid("00000567-0000-0010-8000-00AA006D2EA4")]
    [TypeLibType((short)4608)]
    public interface ADORecordConstruction {
        /// <summary>
        /// Read-write IUnknown reference, passed through the runtime with no managed body.
        /// </summary>
        [DispId(1610743808)]
        object Row {
            // The getter returns a wrapper for the native row object.
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [return: MarshalAs(UnmanagedType.IUnknown)]
            get;
            // The setter passes the given object as IUnknown, one way.
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In]
            [param: MarshalAs(UnmanagedType.IUnknown)]
            set;
        }
        /// <summary>
        /// Has only a setter, so C# code cannot read this value back through this interface.
        /// </summary>
        [DispId(1610743810)]
        object ParentRow {
            // Marshalled as a one-way IUnknown, the same as the other setters.
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In]
            [param: MarshalAs(UnmanagedType.IUnknown)]
            set;
        }
    }

    /// <summary>
    /// A single IUnknown-typed property, getter before setter, on a dual-by-default interface.
    /// </summary>
    [ComImport]
    [Guid("00000568-0000-0010-8000-00AA006D2EA4")]
    [TypeLibType((short)4608)]
    public interface ADOStreamConstruction {
        /// <summary>
        /// Gives the native object an IUnknown, or returns a wrapper for it; nothing else crosses.
        /// </summary>
        [DispId(1610743808)]
        object Stream {
            // The runtime forwards this getter to the native slot.
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [return: MarshalAs(UnmanagedType.IUnknown)]
            get;
            // The object is passed in as IUnknown and is not copied back.
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In]
            [param: MarshalAs(UnmanagedType.IUnknown)]
            set;
        }
    }

    /// <summary>
    /// The Guid on an enum only names it for type-library purposes; the members are ordinary int
    /// constants. Values run from 1 to 5, so default(ADCPROP_ASYNCTHREADPRIORITY_ENUM) is 0 and
    /// matches no named member.
    /// </summary>
    [Guid("0000054B-0000-0010-8000-00AA006D2EA4")]
    public enum ADCPROP_ASYNCTHREADPRIORITY_ENUM {
        /// <summary>
        /// Lowest end of the 1 to 5 range; higher numbers mean higher priority within this enum.
        /// </summary>
        adPriorityLowest = 1,
        adPriorityBelowNormal = 2,
        adPriorityNormal = 3,
        adPriorityAboveNormal = 4,
        /// <summary>
        /// Top of the range; a cast from any int above 5 compiles but has no name here.
        /// </summary>
        adPriorityHighest = 5,
    }

    /// <summary>
    /// Two members, and 0 is named, so an unset field of this type reads as adRecalcUpFront.
    /// </summary>
    [Guid("00000554-0000-0010-8000-00AA006D2EA4")]
    public enum ADCPROP_AUTORECALC_ENUM {
        /// <summary>
        /// Zero member and therefore the default value.
        /// </summary>
        adRecalcUpFront = 0,
        adRecalcAlways = 1,
    }

    /// <summary>
    /// Four sequential values, 0 to 3, meant as alternatives rather than bits, since 3 equals 1|2.
    /// </summary>
    [Guid("0000054A-0000-0010-8000-00AA006D2EA4")]
    public enum ADCPROP_UPDATECRITERIA_ENUM {
        /// <summary>
        /// Zero member, so the default of this enum is adCriteriaKey.
        /// </summary>
        adCriteriaKey = 0,
        adCriteriaAllCols = 1,
        adCriteriaUpdCols = 2,
        adCriteriaTimeStamp = 3,
    }

    /// <summary>
    /// A bit set: 1, 2, 4 and 8 each own one bit. Without [Flags], ToString on a combination such
    /// as adResyncUpdates | adResyncInserts, which is 12, prints "12" rather than member names.
    /// </summary>
    [Guid("00000553-0000-0010-8000-00AA006D2EA4")]
    public enum ADCPROP_UPDATERESYNC_ENUM {
        /// <summary>
        /// Zero means no bits set, and it is the enum's default.
        /// </summary>
        adResyncNone = 0,
        adResyncAutoIncrement = 1,
        adResyncConflicts = 2,
        adResyncUpdates = 4,
        adResyncInserts = 8,
        /// <summary>
        /// 0x0F is 1|2|4|8 = 15, exactly the union of the four single-bit members above.
        /// </summary>
        adResyncAll = 0x0000000F,
    }

    /// <summary>
    /// Sequential values 1 to 4 with no zero member, so the default value 0 has no name.
    /// </summary>
    [Guid("00000543-0000-0010-8000-00AA006D2EA4")]
    public enum AffectEnum {
        adAffectCurrent = 1,
        adAffectGroup = 2,
        adAffectAll = 3,
        adAffectAllChapters = 4,
    }

    /// <summary>
    /// Unlike the other enums, this one has no Guid attribute. Values 0, 1 and 2 are plain int
    /// constants.
    /// </summary>
    public enum BookmarkEnum {
        adBookmarkCurrent = 0,
        adBookmarkFirst = 1,
        adBookmarkLast = 2,
    }

    sealed internal partial class ConnectionEvents_EventProvider : ConnectionEvents_Event, IDisposable {
        /// <summary>
        /// Subscribes one handler. Under the lock it makes sure the connection point exists,
        /// advises a fresh sink helper, and records the returned cookie and the delegate on it. It
        /// then keeps the helper in the list so remove_InfoMessage can find and unadvise it later.
        /// </summary>
        public void add_InfoMessage(ConnectionEvents_InfoMessageEventHandler eventHandler) {
            ConnectionEvents_SinkHelper eventSinkHelper = null;
            int cookie = 0;
            // lockTaken lets the finally block know whether Monitor.Enter actually acquired the
            // lock before any exception.
            bool lockTaken = false;
            try {
                // Locks on this instance, so every add_ and remove_ method on the provider runs
                // one at a time against the shared fields.
                System.Threading.Monitor.Enter(this, ref lockTaken);
                // Set up lazily, either on the first subscription or after the last removal has
                // nulled the connection point.
                if(m_ConnectionPoint == null) { this.Init(); }
                // A new helper per call, so adding the same handler twice creates two sinks, and
                // it takes two removes to drop both.
                eventSinkHelper = new ConnectionEvents_SinkHelper();
                cookie = 0;
                // The helper becomes an advised sink on the shared connection point. If Advise
                // throws, the helper never reaches the list.
                m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
                // The cookie identifies this one registration; remove passes it back to Unadvise.
                eventSinkHelper.m_dwCookie = cookie;
                // Only this event's delegate field is set. The others stay null, which is how a
                // remove for a different event skips this helper.
                eventSinkHelper.m_InfoMessageDelegate = eventHandler;
                this.m_aEventSinkHelpers.Add(eventSinkHelper);
            } finally {
                // Exit only runs when Enter took the lock, so an exception thrown before acquiring
                // it does not cause an unmatched Exit.
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Unsubscribes one handler. It scans the helpers for the first whose InfoMessage delegate
        /// equals the argument, removes and unadvises that helper, and leaves the others advised. A
        /// handler that was never added, or that belongs to another event, changes nothing.
        /// </summary>
        public void remove_InfoMessage(ConnectionEvents_InfoMessageEventHandler eventHandler) {
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                // Null when nothing was ever added or the last helper has already been removed;
                // either way the call returns without effect.
                if (this.m_aEventSinkHelpers != null) {
                    int count;
                    int i;
                    ConnectionEvents_SinkHelper eventSinkHelper;
                    // The count is read once before the loop. This holds up because the loop
                    // breaks right after RemoveAt and never reads past the shortened list.
                    count = m_aEventSinkHelpers.Count;
                    for(i = 0; i < count; i++) {
                        eventSinkHelper = (ConnectionEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // Delegate equality compares target and method, so a new delegate built
                        // from the same method and object still matches. Only the first match is
                        // removed.
                        if (eventSinkHelper.m_InfoMessageDelegate != null && eventSinkHelper.m_InfoMessageDelegate.Equals(eventHandler) == true) { 
                            // The helper leaves the list before Unadvise runs, so if Unadvise
                            // throws, the helper is already unlisted.
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
                            // count is the size before removal. With 3 helpers, removing one
                            // leaves 2 and breaks here, keeping the connection point. With exactly
                            // 1 helper, control falls through and everything is torn down.
                            if (count > 1) { break; }
                            // Releases the runtime wrapper on the connection point. Nulling it and
                            // the list makes the next add_ method call Init again, while the
                            // container reference stays.
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                            break;
                        }
                
                    }
                }
            } finally {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Same subscription steps as add_InfoMessage, but the handler goes into
        /// m_BeginTransCompleteDelegate. All events share one connection point and one helper list,
        /// and each helper is a separate advised sink carrying one delegate.
        /// </summary>
        public void add_BeginTransComplete(ConnectionEvents_BeginTransCompleteEventHandler eventHandler) {
            ConnectionEvents_SinkHelper eventSinkHelper = null;
            int cookie = 0;
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                // A BeginTransComplete subscription can be the one that runs Init if no other
                // event currently has a helper.
                if(m_ConnectionPoint == null) { this.Init(); }
                eventSinkHelper = new ConnectionEvents_SinkHelper();
                cookie = 0;
                m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
                eventSinkHelper.m_dwCookie = cookie;
                eventSinkHelper.m_BeginTransCompleteDelegate = eventHandler;
                this.m_aEventSinkHelpers.Add(eventSinkHelper);
            } finally {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Matches only on m_BeginTransCompleteDelegate, so the same delegate subscribed to another
        /// event is left in place.
        /// </summary>
        public void remove_BeginTransComplete(ConnectionEvents_BeginTransCompleteEventHandler eventHandler) {
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if (this.m_aEventSinkHelpers != null) {
                    int count;
                    int i;
                    ConnectionEvents_SinkHelper eventSinkHelper;
                    count = m_aEventSinkHelpers.Count;
                    for(i = 0; i < count; i++) {
                        eventSinkHelper = (ConnectionEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (eventSinkHelper.m_BeginTransCompleteDelegate != null && eventSinkHelper.m_BeginTransCompleteDelegate.Equals(eventHandler) == true) { 
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
                            // count counts helpers of every event, so removing the last
                            // BeginTransComplete handler keeps the connection point while any
                            // other event still has one.
                            if (count > 1) { break; }
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                            break;
                        }
                
                    }
                }
            } finally {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Same pattern, storing into m_CommitTransCompleteDelegate; each call adds one more
        /// advised sink to the shared connection point.
        /// </summary>
        public void add_CommitTransComplete(ConnectionEvents_CommitTransCompleteEventHandler eventHandler) {
            ConnectionEvents_SinkHelper eventSinkHelper = null;
            int cookie = 0;
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if(m_ConnectionPoint == null) { this.Init(); }
                eventSinkHelper = new ConnectionEvents_SinkHelper();
                cookie = 0;
                m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
                eventSinkHelper.m_dwCookie = cookie;
                eventSinkHelper.m_CommitTransCompleteDelegate = eventHandler;
                this.m_aEventSinkHelpers.Add(eventSinkHelper);
            } finally {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Removes only the first helper whose CommitTransComplete delegate equals the argument;
        /// later duplicates stay advised.
        /// </summary>
        public void remove_CommitTransComplete(ConnectionEvents_CommitTransCompleteEventHandler eventHandler) {
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if (this.m_aEventSinkHelpers != null) {
                    int count;
                    int i;
                    ConnectionEvents_SinkHelper eventSinkHelper;
                    count = m_aEventSinkHelpers.Count;
                    for(i = 0; i < count; i++) {
                        eventSinkHelper = (ConnectionEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (eventSinkHelper.m_CommitTransCompleteDelegate != null && eventSinkHelper.m_CommitTransCompleteDelegate.Equals(eventHandler) == true) { 
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
                            // The release below happens only when this helper was the last of any
                            // event.
                            if (count > 1) { break; }
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                            break;
                        }
                
                    }
                }
            } finally {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Same subscription pattern; the delegate goes into m_RollbackTransCompleteDelegate on its
        /// own helper.
        /// </summary>
        public void add_RollbackTransComplete(ConnectionEvents_RollbackTransCompleteEventHandler eventHandler) {
            ConnectionEvents_SinkHelper eventSinkHelper = null;
            int cookie = 0;
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if(m_ConnectionPoint == null) { this.Init(); }
                eventSinkHelper = new ConnectionEvents_SinkHelper();
                cookie = 0;
                // The cookie is stored on the helper right after Advise, before it joins the list,
                // so every listed helper has a usable cookie.
                m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
                eventSinkHelper.m_dwCookie = cookie;
                eventSinkHelper.m_RollbackTransCompleteDelegate = eventHandler;
                this.m_aEventSinkHelpers.Add(eventSinkHelper);
            } finally {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Scans for m_RollbackTransCompleteDelegate matches, taking the same lock as every add_
        /// method so the list cannot change mid-scan.
        /// </summary>
        public void remove_RollbackTransComplete(ConnectionEvents_RollbackTransCompleteEventHandler eventHandler) {
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if (this.m_aEventSinkHelpers != null) {
                    int count;
                    int i;
                    ConnectionEvents_SinkHelper eventSinkHelper;
                    count = m_aEventSinkHelpers.Count;
                    for(i = 0; i < count; i++) {
                        eventSinkHelper = (ConnectionEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (eventSinkHelper.m_RollbackTransCompleteDelegate != null && eventSinkHelper.m_RollbackTransCompleteDelegate.Equals(eventHandler) == true) { 
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
                            if (count > 1) { break; }
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                            break;
                        }
                
                    }
                }
            } finally {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Adds a WillExecute handler on its own helper and advises it like the other events.
        /// </summary>
        public void add_WillExecute(ConnectionEvents_WillExecuteEventHandler eventHandler) {
            ConnectionEvents_SinkHelper eventSinkHelper = null;
            int cookie = 0;
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if(m_ConnectionPoint == null) { this.Init(); }
                eventSinkHelper = new ConnectionEvents_SinkHelper();
                cookie = 0;
                m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
                eventSinkHelper.m_dwCookie = cookie;
                eventSinkHelper.m_WillExecuteDelegate = eventHandler;
                this.m_aEventSinkHelpers.Add(eventSinkHelper);
            } finally {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Finds the first helper with an equal WillExecute delegate and unadvises it by its saved
        /// cookie.
        /// </summary>
        public void remove_WillExecute(ConnectionEvents_WillExecuteEventHandler eventHandler) {
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if (this.m_aEventSinkHelpers != null) {
                    int count;
                    int i;
                    ConnectionEvents_SinkHelper eventSinkHelper;
                    count = m_aEventSinkHelpers.Count;
                    for(i = 0; i < count; i++) {
                        eventSinkHelper = (ConnectionEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (eventSinkHelper.m_WillExecuteDelegate != null && eventSinkHelper.m_WillExecuteDelegate.Equals(eventHandler) == true) { 
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
                            if (count > 1) { break; }
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                            break;
                        }
                
                    }
                }
            } finally {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Adds an ExecuteComplete handler through the same lazy Init, Advise and store sequence.
        /// </summary>
        public void add_ExecuteComplete(ConnectionEvents_ExecuteCompleteEventHandler eventHandler) {
            ConnectionEvents_SinkHelper eventSinkHelper = null;
            int cookie = 0;
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if(m_ConnectionPoint == null) { this.Init(); }
                eventSinkHelper = new ConnectionEvents_SinkHelper();
                cookie = 0;
                m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
                eventSinkHelper.m_dwCookie = cookie;
                eventSinkHelper.m_ExecuteCompleteDelegate = eventHandler;
                this.m_aEventSinkHelpers.Add(eventSinkHelper);
            } finally {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Unsubscribes from ExecuteComplete. When nothing matches, the loop runs to count and
        /// returns without side effects.
        /// </summary>
        public void remove_ExecuteComplete(ConnectionEvents_ExecuteCompleteEventHandler eventHandler) {
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if (this.m_aEventSinkHelpers != null) {
                    int count;
                    int i;
                    ConnectionEvents_SinkHelper eventSinkHelper;
                    count = m_aEventSinkHelpers.Count;
                    for(i = 0; i < count; i++) {
                        eventSinkHelper = (ConnectionEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (eventSinkHelper.m_ExecuteCompleteDelegate != null && eventSinkHelper.m_ExecuteCompleteDelegate.Equals(eventHandler) == true) { 
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
                            if (count > 1) { break; }
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                            break;
                        }
                
                    }
                }
            } finally {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Adds a WillConnect handler on a dedicated helper advised to the shared connection point.
        /// </summary>
        public void add_WillConnect(ConnectionEvents_WillConnectEventHandler eventHandler) {
            ConnectionEvents_SinkHelper eventSinkHelper = null;
            int cookie = 0;
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if(m_ConnectionPoint == null) { this.Init(); }
                eventSinkHelper = new ConnectionEvents_SinkHelper();
                cookie = 0;
                m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
                eventSinkHelper.m_dwCookie = cookie;
                eventSinkHelper.m_WillConnectDelegate = eventHandler;
                this.m_aEventSinkHelpers.Add(eventSinkHelper);
            } finally {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Removes the first WillConnect match. If it was the only helper of any event, the
        /// connection point is released.
        /// </summary>
        public void remove_WillConnect(ConnectionEvents_WillConnectEventHandler eventHandler) {
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if (this.m_aEventSinkHelpers != null) {
                    int count;
                    int i;
                    ConnectionEvents_SinkHelper eventSinkHelper;
                    count = m_aEventSinkHelpers.Count;
                    for(i = 0; i < count; i++) {
                        eventSinkHelper = (ConnectionEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (eventSinkHelper.m_WillConnectDelegate != null && eventSinkHelper.m_WillConnectDelegate.Equals(eventHandler) == true) { 
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
                            if (count > 1) { break; }
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                            break;
                        }
                
                    }
                }
            } finally {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Adds a ConnectComplete handler following the common subscription steps.
        /// </summary>
        public void add_ConnectComplete(ConnectionEvents_ConnectCompleteEventHandler eventHandler) {
            ConnectionEvents_SinkHelper eventSinkHelper = null;
            int cookie = 0;
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if(m_ConnectionPoint == null) { this.Init(); }
                eventSinkHelper = new ConnectionEvents_SinkHelper();
                cookie = 0;
                m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
                eventSinkHelper.m_dwCookie = cookie;
                eventSinkHelper.m_ConnectCompleteDelegate = eventHandler;
                this.m_aEventSinkHelpers.Add(eventSinkHelper);
            } finally {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Removes one ConnectComplete subscription by delegate equality; other ConnectComplete
        /// duplicates remain.
        /// </summary>
        public void remove_ConnectComplete(ConnectionEvents_ConnectCompleteEventHandler eventHandler) {
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if (this.m_aEventSinkHelpers != null) {
                    int count;
                    int i;
                    ConnectionEvents_SinkHelper eventSinkHelper;
                    count = m_aEventSinkHelpers.Count;
                    for(i = 0; i < count; i++) {
                        eventSinkHelper = (ConnectionEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (eventSinkHelper.m_ConnectCompleteDelegate != null && eventSinkHelper.m_ConnectCompleteDelegate.Equals(eventHandler) == true) { 
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
                            if (count > 1) { break; }
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                            break;
                        }
                
                    }
                }
            } finally {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Adds a Disconnect handler, running Init first if no connection point is currently held.
        /// </summary>
        public void add_Disconnect(ConnectionEvents_DisconnectEventHandler eventHandler) {
            ConnectionEvents_SinkHelper eventSinkHelper = null;
            int cookie = 0;
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if(m_ConnectionPoint == null) { this.Init(); }
                eventSinkHelper = new ConnectionEvents_SinkHelper();
                cookie = 0;
                m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
                eventSinkHelper.m_dwCookie = cookie;
                eventSinkHelper.m_DisconnectDelegate = eventHandler;
                this.m_aEventSinkHelpers.Add(eventSinkHelper);
            } finally {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Removes one Disconnect subscription. The teardown branch runs only when the list held
        /// exactly one helper before removal.
        /// </summary>
        public void remove_Disconnect(ConnectionEvents_DisconnectEventHandler eventHandler) {
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if (this.m_aEventSinkHelpers != null) {
                    int count;
                    int i;
                    ConnectionEvents_SinkHelper eventSinkHelper;
                    count = m_aEventSinkHelpers.Count;
                    for(i = 0; i < count; i++) {
                        eventSinkHelper = (ConnectionEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (eventSinkHelper.m_DisconnectDelegate != null && eventSinkHelper.m_DisconnectDelegate.Equals(eventHandler) == true) { 
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
                            if (count > 1) { break; }
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                            break;
                        }
                
                    }
                }
            } finally {
                if (lockTaken) {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Set once by the constructor and never cleared; Init asks it for the connection point
        /// each time one is needed.
        /// </summary>
        System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        
        /// <summary>
        /// Untyped list of sink helpers across all events. It is null before the first Init and
        /// again after the last removal, and its Count decides whether a remove releases the
        /// connection point.
        /// </summary>
        System.Collections.ArrayList m_aEventSinkHelpers;
        
        /// <summary>
        /// One connection point shared by every event; null means Init has not run since
        /// construction or since the last teardown.
        /// </summary>
        System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        
        /// <summary>
        /// Looks up the connection point for the identifier below and starts an empty helper list.
        /// Callers run it under the lock, and only when m_ConnectionPoint is null.
        /// </summary>
        private void Init() {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint pCP = null;
            // The identifier of the outgoing interface requested from the container.
            System.Guid tmpGuid = new System.Guid(0x00000400,0x0000,0x0010, 0x80, 0x00, 0x00, 0xAA, 0x00, 0x6D, 0x2E, 0xA4);
            // A failing result from FindConnectionPoint surfaces as an exception. The list is then
            // left null, and the calling add_ method throws before Advise.
            this.m_ConnectionPointContainer.FindConnectionPoint(ref tmpGuid, out pCP);
            this.m_ConnectionPoint = ((System.Runtime.InteropServices.ComTypes.IConnectionPoint)(pCP));
            // Always a new empty list, since the previous one was dropped when the connection
            // point was released.
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        
        /// <summary>
        /// Stores the container only; no connection point is looked up until the first add_ call.
        /// An object that does not implement IConnectionPointContainer makes the cast throw
        /// InvalidCastException here.
        /// </summary>
        public ConnectionEvents_EventProvider(object container) {
            this.m_ConnectionPointContainer = ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(container));
        }
        
        public void Dispose() {
            // Looks up a non-public instance method named Finalize on the runtime type, then
            // invokes it synchronously on this instance.
            GetType().GetMethod("Finalize", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(this, null);
            // Stops the garbage collector from running the finalizer again after Dispose has
            // already run it.
            System.GC.SuppressFinalize(this);
        }
    }
}

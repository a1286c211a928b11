/*
 * Declares the managed COM interop surface for ADO: interfaces tagged with their COM GUIDs, enums
 * carrying ADO values, and delegate types for connection and recordset event callbacks. Connection
 * is tied by CoClass to ConnectionClass, so code can write new Connection() and get that class.
 * The two *_Event interfaces each pair a dispatch event interface with its provider type. Apart
 * from Connection15's ConnectionString, no interface here declares members of its own; the rest
 * inherit from base interfaces or are left empty.
 */
namespace ADODB {
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;

    /// <summary>
    /// 4160 is TypeLibTypeFlags.FDispatchable | FDual, marking a dual interface; the same value
    /// recurs on several interfaces below.
    /// </summary>
    [ComImport]
    [Guid("00000534-0000-0010-8000-00AA006D2EA4")]
    [TypeLibType((short)4160)]
    public interface _ADO {
    }

    [ComImport]
    [Guid("00000515-0000-0010-8000-00AA006D2EA4")]
    [TypeLibType((short)4160)]
    public interface Connection15 : _ADO {
        /// <summary>
        /// DispId 0 makes ConnectionString the default member, so a late-bound IDispatch call that
        /// names no member reaches it.
        /// </summary>
        [DispId(0)]
        string ConnectionString {
            // InternalCall with MethodCodeType.Runtime means there is no managed body: the runtime
            // forwards each call to the COM object, and the string crosses as a BSTR.
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            // [In] marshals the value one way only, from the caller to the COM object, as a BSTR.
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }
    }

    /// <summary>
    /// New Connection makes a ConnectionClass, which the ADODB assembly supplies.
    /// </summary>
    [ComImport]
    [Guid("00000550-0000-0010-8000-00AA006D2EA4")]
    [CoClass(typeof(ConnectionClass))]
    public interface Connection : _Connection {
    }

    [ComImport]
    [Guid("0000054E-0000-0010-8000-00AA006D2EA4")]
    [TypeLibType((short)4160)]
    public interface Command25 {
    }

    [ComImport]
    [Guid("B08400BD-F9D1-4D02-B856-71D5DBA123E9")]
    public interface Command : _Command {
    }

    [ComImport]
    [Guid("00000556-0000-0010-8000-00AA006D2EA4")]
    public interface Recordset {
    }

    [ComImport]
    [Guid("00000500-0000-0010-8000-00AA006D2EA4")]
    [TypeLibType((short)4160)]
    public interface Error {
    }

    [ComImport]
    [Guid("0000050C-0000-0010-8000-00AA006D2EA4")]
    public interface Parameter : _Parameter {
    }

    [ComImport]
    [Guid("00000565-0000-0010-8000-00AA006D2EA4")]
    public interface Stream {
    }

    [ComImport]
    [Guid("00000564-0000-0010-8000-00AA006D2EA4")]
    [TypeLibType((short)4160)]
    public interface Fields {
    }

    /// <summary>
    /// InterfaceType 2 is ComInterfaceType.InterfaceIsIDispatch, so the COM source calls this sink
    /// only through IDispatch.Invoke by DISPID; 4096 is FDispatchable.
    /// </summary>
    [ComImport]
    [Guid("00000400-0000-0010-8000-00AA006D2EA4")]
    [TypeLibType((short)4096)]
    [InterfaceType((short)2)]
    public interface ConnectionEvents {
    }

    [ComImport]
    [Guid("00000266-0000-0010-8000-00AA006D2EA4")]
    [TypeLibType((short)4096)]
    [InterfaceType((short)2)]
    public interface RecordsetEvents {
    }

    /// <summary>
    /// The providers subscribe through plain add_/remove_ methods, so no events are declared here.
    /// </summary>
    [ComEventInterface(typeof(ConnectionEvents), typeof(ConnectionEvents_EventProvider))]
    [TypeLibType((short)16)]
    [ComVisible(false)]
    public interface ConnectionEvents_Event {
    }

    /// <summary>
    /// 16 is TypeLibTypeFlags.FHidden. Together with ComVisible(false), this keeps the managed-only
    /// event interface out of COM, while ComEventInterface names the source interface and the
    /// provider type that handles subscribing.
    /// </summary>
    [ComEventInterface(typeof(RecordsetEvents), typeof(RecordsetEvents_EventProvider))]
    [TypeLibType((short)16)]
    [ComVisible(false)]
    public interface RecordsetEvents_Event {
    }

    /// <summary>
    /// These empty enums still work as parameter types: their only usable default is 0, and any int
    /// can be cast to them.
    /// </summary>
    public enum EventStatusEnum {
    }

    public enum EventReasonEnum {
    }

    public enum CursorTypeEnum {
    }

    public enum LockTypeEnum {
    }

    public enum SchemaEnum {
    }

    public enum DataTypeEnum {
        /// <summary>
        /// adEmpty is 0, so default(DataTypeEnum) and an uninitialised field both read as adEmpty.
        /// </summary>
        adEmpty = 0,
    }

    public enum ParameterDirectionEnum {
        adParamInput = 1,
    }

    public enum MoveRecordOptionsEnum {
        adMoveUnspecified = -1,
    }

    public enum CopyRecordOptionsEnum {
        adCopyUnspecified = -1,
    }

    public enum ConnectModeEnum {
        adModeUnknown = 0,
    }

    public enum RecordCreateOptionsEnum {
        adFailIfNotExists = -1,
    }

    public enum RecordOpenOptionsEnum {
        adOpenRecordUnspecified = -1,
    }

    /// <summary>
    /// Each handler takes the raising Connection last and a ref EventStatusEnum, so it can write a
    /// status back that the caller reads after the call returns.
    /// </summary>
    public delegate void ConnectionEvents_InfoMessageEventHandler(Error pError, ref EventStatusEnum adStatus, Connection pConnection);
    public delegate void ConnectionEvents_BeginTransCompleteEventHandler(int TransactionLevel, Error pError, ref EventStatusEnum adStatus, Connection pConnection);
    public delegate void ConnectionEvents_CommitTransCompleteEventHandler(Error pError, ref EventStatusEnum adStatus, Connection pConnection);
    public delegate void ConnectionEvents_RollbackTransCompleteEventHandler(Error pError, ref EventStatusEnum adStatus, Connection pConnection);
    /// <summary>
    /// Every ref argument here (Source, CursorType, LockType, Options) is handed back to the caller
    /// after the handler returns, so a handler can replace them.
    /// </summary>
    public delegate void ConnectionEvents_WillExecuteEventHandler(ref string Source, ref CursorTypeEnum CursorType, ref LockTypeEnum LockType, ref int Options, ref EventStatusEnum adStatus, Command pCommand, Recordset pRecordset, Connection pConnection);
    public delegate void ConnectionEvents_ExecuteCompleteEventHandler(int RecordsAffected, Error pError, ref EventStatusEnum adStatus, Command pCommand, Recordset pRecordset, Connection pConnection);
    public delegate void ConnectionEvents_WillConnectEventHandler(ref string ConnectionString, ref string UserID, ref string Password, ref int Options, ref EventStatusEnum adStatus, Connection pConnection);
    public delegate void ConnectionEvents_ConnectCompleteEventHandler(Error pError, ref EventStatusEnum adStatus, Connection pConnection);
    public delegate void ConnectionEvents_DisconnectEventHandler(ref EventStatusEnum adStatus, Connection pConnection);

    /// <summary>
    /// Fields comes as a plain object with its count in cFields, so the handler has to cast it
    /// before use.
    /// </summary>
    public delegate void RecordsetEvents_WillChangeFieldEventHandler(int cFields, object Fields, ref EventStatusEnum adStatus, Recordset pRecordset);
    public delegate void RecordsetEvents_FieldChangeCompleteEventHandler(int cFields, object Fields, Error pError, ref EventStatusEnum adStatus, Recordset pRecordset);
    public delegate void RecordsetEvents_WillChangeRecordEventHandler(EventReasonEnum adReason, int cRecords, ref EventStatusEnum adStatus, Recordset pRecordset);
    public delegate void RecordsetEvents_RecordChangeCompleteEventHandler(EventReasonEnum adReason, int cRecords, Error pError, ref EventStatusEnum adStatus, Recordset pRecordset);
    public delegate void RecordsetEvents_WillChangeRecordsetEventHandler(EventReasonEnum adReason, ref EventStatusEnum adStatus, Recordset pRecordset);
    public delegate void RecordsetEvents_RecordsetChangeCompleteEventHandler(EventReasonEnum adReason, Error pError, ref EventStatusEnum adStatus, Recordset pRecordset);
    public delegate void RecordsetEvents_WillMoveEventHandler(EventReasonEnum adReason, ref EventStatusEnum adStatus, Recordset pRecordset);
    public delegate void RecordsetEvents_MoveCompleteEventHandler(EventReasonEnum adReason, Error pError, ref EventStatusEnum adStatus, Recordset pRecordset);
    /// <summary>
    /// fMoreData is a ref bool, so the handler can report back a flag that the caller reads after
    /// the call.
    /// </summary>
    public delegate void RecordsetEvents_EndOfRecordsetEventHandler(ref bool fMoreData, ref EventStatusEnum adStatus, Recordset pRecordset);
    public delegate void RecordsetEvents_FetchProgressEventHandler(int Progress, int MaxProgress, ref EventStatusEnum adStatus, Recordset pRecordset);
    public delegate void RecordsetEvents_FetchCompleteEventHandler(Error pError, ref EventStatusEnum adStatus, Recordset pRecordset);
}

/*
 * Receives recordset event callbacks through the RecordsetEvents interface and forwards each one
 * to its own delegate field, skipping the call when that field is null.
 * RecordsetEvents_EventProvider creates one sink per handler added and sets only that event's
 * delegate, plus m_dwCookie from IConnectionPoint.Advise. Later it finds the sink by comparing
 * that delegate field with Equals and passes the cookie to Unadvise. A sink made by that provider
 * therefore has one delegate set, and its other ten methods return without doing anything. Ref
 * parameters go straight through, so a handler's writes to adStatus or fMoreData reach the caller.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ADODB
{
	/// <summary>
	/// Hidden from type-library browsers. With no class interface generated, COM sees the object
	/// only as RecordsetEvents.
	/// </summary>
	[TypeLibType(TypeLibTypeFlags.FHidden)]
	[ClassInterface(ClassInterfaceType.None)]
	public sealed class RecordsetEvents_SinkHelper : RecordsetEvents
	{
		/// <summary>
		/// There is one public delegate field per event so the provider can assign exactly one. A
		/// null field makes the matching callback a no-op and lets the provider's remove_ search
		/// skip this sink.
		/// </summary>
		public RecordsetEvents_WillChangeFieldEventHandler m_WillChangeFieldDelegate;

		public RecordsetEvents_FieldChangeCompleteEventHandler m_FieldChangeCompleteDelegate;

		public RecordsetEvents_WillChangeRecordEventHandler m_WillChangeRecordDelegate;

		public RecordsetEvents_RecordChangeCompleteEventHandler m_RecordChangeCompleteDelegate;

		public RecordsetEvents_WillChangeRecordsetEventHandler m_WillChangeRecordsetDelegate;

		public RecordsetEvents_RecordsetChangeCompleteEventHandler m_RecordsetChangeCompleteDelegate;

		public RecordsetEvents_WillMoveEventHandler m_WillMoveDelegate;

		public RecordsetEvents_MoveCompleteEventHandler m_MoveCompleteDelegate;

		public RecordsetEvents_EndOfRecordsetEventHandler m_EndOfRecordsetDelegate;

		public RecordsetEvents_FetchProgressEventHandler m_FetchProgressDelegate;

		public RecordsetEvents_FetchCompleteEventHandler m_FetchCompleteDelegate;

		/// <summary>
		/// Set by RecordsetEvents_EventProvider right after Advise and handed back to Unadvise when
		/// the handler is removed. It is zero until then.
		/// </summary>
		public int m_dwCookie;

		public void WillChangeField(int cFields, object Fields, ref EventStatusEnum adStatus, Recordset pRecordset)
		{
			if (m_WillChangeFieldDelegate != null)
			{
				m_WillChangeFieldDelegate(cFields, Fields, ref adStatus, pRecordset);
				return;
			}
		}

		public void FieldChangeComplete(int cFields, object Fields, Error pError, ref EventStatusEnum adStatus, Recordset pRecordset)
		{
			if (m_FieldChangeCompleteDelegate != null)
			{
				m_FieldChangeCompleteDelegate(cFields, Fields, pError, ref adStatus, pRecordset);
				return;
			}
		}

		public void WillChangeRecord(EventReasonEnum adReason, int cRecords, ref EventStatusEnum adStatus, Recordset pRecordset)
		{
			if (m_WillChangeRecordDelegate != null)
			{
				m_WillChangeRecordDelegate(adReason, cRecords, ref adStatus, pRecordset);
				return;
			}
		}

		public void RecordChangeComplete(EventReasonEnum adReason, int cRecords, Error pError, ref EventStatusEnum adStatus, Recordset pRecordset)
		{
			if (m_RecordChangeCompleteDelegate != null)
			{
				m_RecordChangeCompleteDelegate(adReason, cRecords, pError, ref adStatus, pRecordset);
				return;
			}
		}

		public void WillChangeRecordset(EventReasonEnum adReason, ref EventStatusEnum adStatus, Recordset pRecordset)
		{
			if (m_WillChangeRecordsetDelegate != null)
			{
				m_WillChangeRecordsetDelegate(adReason, ref adStatus, pRecordset);
				return;
			}
		}

		public void RecordsetChangeComplete(EventReasonEnum adReason, Error pError, ref EventStatusEnum adStatus, Recordset pRecordset)
		{
			if (m_RecordsetChangeCompleteDelegate != null)
			{
				m_RecordsetChangeCompleteDelegate(adReason, pError, ref adStatus, pRecordset);
				return;
			}
		}

		public void WillMove(EventReasonEnum adReason, ref EventStatusEnum adStatus, Recordset pRecordset)
		{
			if (m_WillMoveDelegate != null)
			{
				m_WillMoveDelegate(adReason, ref adStatus, pRecordset);
				return;
			}
		}

		public void MoveComplete(EventReasonEnum adReason, Error pError, ref EventStatusEnum adStatus, Recordset pRecordset)
		{
			if (m_MoveCompleteDelegate != null)
			{
				m_MoveCompleteDelegate(adReason, pError, ref adStatus, pRecordset);
				return;
			}
		}

		/// <summary>
		/// fMoreData and adStatus are both by reference, so the handler's answer to whether more
		/// data follows is returned to the caller.
		/// </summary>
		public void EndOfRecordset(ref bool fMoreData, ref EventStatusEnum adStatus, Recordset pRecordset)
		{
			if (m_EndOfRecordsetDelegate != null)
			{
				m_EndOfRecordsetDelegate(ref fMoreData, ref adStatus, pRecordset);
				return;
			}
		}

		/// <summary>
		/// Progress and MaxProgress are passed by value, so only adStatus can be changed by the
		/// handler.
		/// </summary>
		public void FetchProgress(int Progress, int MaxProgress, ref EventStatusEnum adStatus, Recordset pRecordset)
		{
			if (m_FetchProgressDelegate != null)
			{
				m_FetchProgressDelegate(Progress, MaxProgress, ref adStatus, pRecordset);
				return;
			}
		}

		public void FetchComplete(Error pError, ref EventStatusEnum adStatus, Recordset pRecordset)
		{
			if (m_FetchCompleteDelegate != null)
			{
				m_FetchCompleteDelegate(pError, ref adStatus, pRecordset);
				return;
			}
		}

		/// <summary>
		/// Internal, so only this assembly creates sinks. It starts with cookie 0 and all eleven
		/// delegates null; the provider then sets the cookie and exactly one delegate.
		/// </summary>
		internal RecordsetEvents_SinkHelper()
		{
			m_dwCookie = 0;
			m_WillChangeFieldDelegate = null;
			m_FieldChangeCompleteDelegate = null;
			m_WillChangeRecordDelegate = null;
			m_RecordChangeCompleteDelegate = null;
			m_WillChangeRecordsetDelegate = null;
			m_RecordsetChangeCompleteDelegate = null;
			m_WillMoveDelegate = null;
			m_MoveCompleteDelegate = null;
			m_EndOfRecordsetDelegate = null;
			m_FetchProgressDelegate = null;
			m_FetchCompleteDelegate = null;
		}
	}
}

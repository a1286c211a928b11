/*
 * Receives connection event callbacks through the ConnectionEvents interface and forwards each one
 * to its matching delegate field. When that field is null the callback does nothing. The nine
 * callback methods pass their arguments through unchanged, ref parameters included, so any value a
 * handler writes back (adStatus, or the connection string in WillConnect) is what the caller of
 * the callback sees afterwards. The public m_dwCookie field sits beside the delegates and starts
 * at zero. The methods read the delegate fields without any locking.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ADODB
{
	/// <summary>
	/// Hidden from type-library browsers. ClassInterfaceType.None means no class interface is
	/// generated, so COM callers reach the object only through the interfaces it implements, here
	/// ConnectionEvents.
	/// </summary>
	[TypeLibType(TypeLibTypeFlags.FHidden)]
	[ClassInterface(ClassInterfaceType.None)]
	public sealed class ConnectionEvents_SinkHelper : ConnectionEvents
	{
		/// <summary>
		/// There is one public delegate field per callback, so the creating code can set just the
		/// ones it needs. Any field left null turns its callback into a no-op.
		/// </summary>
		public ConnectionEvents_InfoMessageEventHandler m_InfoMessageDelegate;

		public ConnectionEvents_BeginTransCompleteEventHandler m_BeginTransCompleteDelegate;

		public ConnectionEvents_CommitTransCompleteEventHandler m_CommitTransCompleteDelegate;

		public ConnectionEvents_RollbackTransCompleteEventHandler m_RollbackTransCompleteDelegate;

		public ConnectionEvents_WillExecuteEventHandler m_WillExecuteDelegate;

		public ConnectionEvents_ExecuteCompleteEventHandler m_ExecuteCompleteDelegate;

		public ConnectionEvents_WillConnectEventHandler m_WillConnectDelegate;

		public ConnectionEvents_ConnectCompleteEventHandler m_ConnectCompleteDelegate;

		public ConnectionEvents_DisconnectEventHandler m_DisconnectDelegate;

		/// <summary>
		/// An integer slot kept next to the delegates. The constructor sets it to zero, and no
		/// method in this class reads it.
		/// </summary>
		public int m_dwCookie;

		public void InfoMessage(Error pError, ref EventStatusEnum adStatus, Connection pConnection)
		{
			if (m_InfoMessageDelegate != null)
			{
				m_InfoMessageDelegate(pError, ref adStatus, pConnection);
				return;
			}
		}

		public void BeginTransComplete(int TransactionLevel, Error pError, ref EventStatusEnum adStatus, Connection pConnection)
		{
			if (m_BeginTransCompleteDelegate != null)
			{
				m_BeginTransCompleteDelegate(TransactionLevel, pError, ref adStatus, pConnection);
				return;
			}
		}

		public void CommitTransComplete(Error pError, ref EventStatusEnum adStatus, Connection pConnection)
		{
			if (m_CommitTransCompleteDelegate != null)
			{
				m_CommitTransCompleteDelegate(pError, ref adStatus, pConnection);
				return;
			}
		}

		public void RollbackTransComplete(Error pError, ref EventStatusEnum adStatus, Connection pConnection)
		{
			if (m_RollbackTransCompleteDelegate != null)
			{
				m_RollbackTransCompleteDelegate(pError, ref adStatus, pConnection);
				return;
			}
		}

		/// <summary>
		/// Source, CursorType, LockType, Options and adStatus are passed by reference, so whatever
		/// the handler assigns to them is what the caller sees once this returns. pCommand,
		/// pRecordset and pConnection are handed over as they are.
		/// </summary>
		public void WillExecute(ref string Source, ref CursorTypeEnum CursorType, ref LockTypeEnum LockType, ref int Options, ref EventStatusEnum adStatus, Command pCommand, Recordset pRecordset, Connection pConnection)
		{
			if (m_WillExecuteDelegate != null)
			{
				m_WillExecuteDelegate(ref Source, ref CursorType, ref LockType, ref Options, ref adStatus, pCommand, pRecordset, pConnection);
				return;
			}
		}

		public void ExecuteComplete(int RecordsAffected, Error pError, ref EventStatusEnum adStatus, Command pCommand, Recordset pRecordset, Connection pConnection)
		{
			if (m_ExecuteCompleteDelegate != null)
			{
				m_ExecuteCompleteDelegate(RecordsAffected, pError, ref adStatus, pCommand, pRecordset, pConnection);
				return;
			}
		}

		/// <summary>
		/// ConnectionString, UserID, Password and Options also travel by reference, so a handler
		/// can replace them before the caller continues.
		/// </summary>
		public void WillConnect(ref string ConnectionString, ref string UserID, ref string Password, ref int Options, ref EventStatusEnum adStatus, Connection pConnection)
		{
			if (m_WillConnectDelegate != null)
			{
				m_WillConnectDelegate(ref ConnectionString, ref UserID, ref Password, ref Options, ref adStatus, pConnection);
				return;
			}
		}

		public void ConnectComplete(Error pError, ref EventStatusEnum adStatus, Connection pConnection)
		{
			if (m_ConnectCompleteDelegate != null)
			{
				m_ConnectCompleteDelegate(pError, ref adStatus, pConnection);
				return;
			}
		}

		public void Disconnect(ref EventStatusEnum adStatus, Connection pConnection)
		{
			if (m_DisconnectDelegate != null)
			{
				m_DisconnectDelegate(ref adStatus, pConnection);
				return;
			}
		}

		/// <summary>
		/// Internal, so only code in this assembly can create a sink. It starts with cookie 0 and
		/// every delegate null, so a fresh sink ignores all callbacks until a delegate is assigned.
		/// </summary>
		internal ConnectionEvents_SinkHelper()
		{
			m_dwCookie = 0;
			m_InfoMessageDelegate = null;
			m_BeginTransCompleteDelegate = null;
			m_CommitTransCompleteDelegate = null;
			m_RollbackTransCompleteDelegate = null;
			m_WillExecuteDelegate = null;
			m_ExecuteCompleteDelegate = null;
			m_WillConnectDelegate = null;
			m_ConnectCompleteDelegate = null;
			m_DisconnectDelegate = null;
		}
	}
}

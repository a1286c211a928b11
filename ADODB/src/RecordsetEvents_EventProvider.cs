/*
 * Bridges .NET event subscription for recordset events to a COM connection point. The constructor
 * keeps the source as an IConnectionPointContainer, and the first add_ call finds the connection
 * point through Init and creates the sink list. Each add_ makes a new RecordsetEvents_SinkHelper
 * holding only the given delegate, advises it and stores it with its cookie. Each remove_ finds
 * the first sink whose matching delegate field Equals the handler and unadvises it. If that was
 * the last sink, it also releases the connection point and drops the list, so the next add_ starts
 * over. All eleven add/remove pairs share one lock, list and connection point.
 */
using System;
using System.Collections;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.Threading;

namespace ADODB
{
	internal sealed partial class RecordsetEvents_EventProvider : RecordsetEvents_Event, IDisposable
	{
		/// <summary>
		/// Set only by the constructor and read only by Init.
		/// </summary>
		private IConnectionPointContainer m_ConnectionPointContainer;

		/// <summary>
		/// Holds one RecordsetEvents_SinkHelper per handler currently added, across all eleven
		/// events. It is null before the first add_ and again after the last remove_, which is why
		/// every remove_ checks it before looping.
		/// </summary>
		private ArrayList m_aEventSinkHelpers;

		/// <summary>
		/// Null before first use and after the last sink is removed; the add_ methods treat that
		/// null as the signal to call Init. Init sets this field together with the list, and
		/// remove_ clears both together.
		/// </summary>
		private IConnectionPoint m_ConnectionPoint;

		/// <summary>
		/// Runs under the instance lock held by its add_ callers. If FindConnectionPoint throws,
		/// the exception leaves through that add_ with both fields still unset, and its finally
		/// block releases the lock.
		/// </summary>
		private void Init()
		{
			IConnectionPoint connectionPoint = null;
			// The outgoing interface ID is built from a fixed 16-byte array; FindConnectionPoint
			// uses it to pick the event interface on the container.
			Guid riid = new Guid(new byte[] { 102, 2, 0, 0, 0, 0, 16, 0, 128, 0, 0, 170, 0, 109, 46, 164 });
			m_ConnectionPointContainer.FindConnectionPoint(ref riid, out connectionPoint);
			m_ConnectionPoint = connectionPoint;
			// Creates a fresh list each time, so after the last remove_ nulls it, a later add_
			// starts from empty.
			m_aEventSinkHelpers = new ArrayList();
		}

		/// <summary>
		/// Adds a WillChangeField handler. Each call advises a separate sink, so adding the same
		/// delegate twice gives two sinks, two cookies and two calls per event.
		/// </summary>
		public void add_WillChangeField(RecordsetEvents_WillChangeFieldEventHandler value)
		{
			// lockTaken tells the finally block whether Monitor.Enter really acquired the lock, so
			// Exit runs only when this thread holds it.
			bool lockTaken = false;
			RecordsetEvents_SinkHelper recordsetEvents_SinkHelper = default(RecordsetEvents_SinkHelper);
			int pdwCookie = default(int);
			try
			{
				// Locks on this instance. Every add_ and remove_ takes the same lock, so the list
				// and the connection point only change one call at a time.
				Monitor.Enter(this, ref lockTaken);
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				recordsetEvents_SinkHelper = new RecordsetEvents_SinkHelper();
				// The sink is advised before its delegate is set, so a callback arriving in
				// between finds the field null and does nothing. If Advise throws, the sink never
				// reaches the list and no cookie is recorded.
				m_ConnectionPoint.Advise(recordsetEvents_SinkHelper, out pdwCookie);
				recordsetEvents_SinkHelper.m_dwCookie = pdwCookie;
				recordsetEvents_SinkHelper.m_WillChangeFieldDelegate = value;
				// Stored so that remove_ can find it by delegate and hand its cookie to Unadvise.
				m_aEventSinkHelpers.Add(recordsetEvents_SinkHelper);
			}
			finally
			{
				if (lockTaken)
				{
					Monitor.Exit(this);
				}
			}
		}

		/// <summary>
		/// Removes one WillChangeField handler. Does nothing when no handler was ever added, when
		/// the list has been dropped, or when no sink's m_WillChangeFieldDelegate Equals the value.
		/// </summary>
		public void remove_WillChangeField(RecordsetEvents_WillChangeFieldEventHandler value)
		{
			bool lockTaken = false;
			try
			{
				Monitor.Enter(this, ref lockTaken);
				if (m_aEventSinkHelpers != null)
				{
					// count is read once before the loop. It stays valid because the loop breaks
					// right after its only RemoveAt.
					int count = m_aEventSinkHelpers.Count;
					int num = 0;
					if (0 < count)
					{
						do
						{
							RecordsetEvents_SinkHelper recordsetEvents_SinkHelper = (RecordsetEvents_SinkHelper)m_aEventSinkHelpers[num];
							// Sinks made for other events have this field null and are skipped.
							// Delegate Equals compares target and method, so a new delegate to the
							// same method on the same object matches. Only the first match is
							// removed.
							if (recordsetEvents_SinkHelper.m_WillChangeFieldDelegate != null && recordsetEvents_SinkHelper.m_WillChangeFieldDelegate.Equals(value))
							{
								// The sink leaves the list and is unadvised before anything is
								// released, so its cookie goes back to the connection point that
								// issued it.
								m_aEventSinkHelpers.RemoveAt(num);
								m_ConnectionPoint.Unadvise(recordsetEvents_SinkHelper.m_dwCookie);
								// count is the size before removal. Example: with sinks A and B,
								// removing A sees count 2, breaks and keeps the connection point;
								// removing B next sees count 1 and falls through to the release.
								if (count > 1)
								{
									break;
								}
								// The last sink is gone, so the COM reference to the connection
								// point is released and both fields are nulled. The next add_ then
								// runs Init again.
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
								break;
							}
							num++;
						}
						while (num < count);
					}
				}
			}
			finally
			{
				if (lockTaken)
				{
					Monitor.Exit(this);
				}
			}
		}

		/// <summary>
		/// Same steps as add_WillChangeField, except the new sink gets only
		/// m_FieldChangeCompleteDelegate, so its other event methods stay no-ops.
		/// </summary>
		public void add_FieldChangeComplete(RecordsetEvents_FieldChangeCompleteEventHandler value)
		{
			bool lockTaken = false;
			RecordsetEvents_SinkHelper recordsetEvents_SinkHelper = default(RecordsetEvents_SinkHelper);
			int pdwCookie = default(int);
			try
			{
				Monitor.Enter(this, ref lockTaken);
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				recordsetEvents_SinkHelper = new RecordsetEvents_SinkHelper();
				m_ConnectionPoint.Advise(recordsetEvents_SinkHelper, out pdwCookie);
				recordsetEvents_SinkHelper.m_dwCookie = pdwCookie;
				recordsetEvents_SinkHelper.m_FieldChangeCompleteDelegate = value;
				m_aEventSinkHelpers.Add(recordsetEvents_SinkHelper);
			}
			finally
			{
				if (lockTaken)
				{
					Monitor.Exit(this);
				}
			}
		}

		/// <summary>
		/// Same search as remove_WillChangeField, matching on m_FieldChangeCompleteDelegate. A sink
		/// added for another event has this field null, so it cannot be removed here.
		/// </summary>
		public void remove_FieldChangeComplete(RecordsetEvents_FieldChangeCompleteEventHandler value)
		{
			bool lockTaken = false;
			try
			{
				Monitor.Enter(this, ref lockTaken);
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					int num = 0;
					if (0 < count)
					{
						do
						{
							RecordsetEvents_SinkHelper recordsetEvents_SinkHelper = (RecordsetEvents_SinkHelper)m_aEventSinkHelpers[num];
							if (recordsetEvents_SinkHelper.m_FieldChangeCompleteDelegate != null && recordsetEvents_SinkHelper.m_FieldChangeCompleteDelegate.Equals(value))
							{
								m_aEventSinkHelpers.RemoveAt(num);
								m_ConnectionPoint.Unadvise(recordsetEvents_SinkHelper.m_dwCookie);
								if (count > 1)
								{
									break;
								}
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
								break;
							}
							num++;
						}
						while (num < count);
					}
				}
			}
			finally
			{
				if (lockTaken)
				{
					Monitor.Exit(this);
				}
			}
		}

		/// <summary>
		/// Adds a WillChangeRecord handler on its own sink. The handler receives the reason and
		/// record count that the sink passes through.
		/// </summary>
		public void add_WillChangeRecord(RecordsetEvents_WillChangeRecordEventHandler value)
		{
			bool lockTaken = false;
			RecordsetEvents_SinkHelper recordsetEvents_SinkHelper = default(RecordsetEvents_SinkHelper);
			int pdwCookie = default(int);
			try
			{
				Monitor.Enter(this, ref lockTaken);
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				recordsetEvents_SinkHelper = new RecordsetEvents_SinkHelper();
				m_ConnectionPoint.Advise(recordsetEvents_SinkHelper, out pdwCookie);
				recordsetEvents_SinkHelper.m_dwCookie = pdwCookie;
				recordsetEvents_SinkHelper.m_WillChangeRecordDelegate = value;
				m_aEventSinkHelpers.Add(recordsetEvents_SinkHelper);
			}
			finally
			{
				if (lockTaken)
				{
					Monitor.Exit(this);
				}
			}
		}

		/// <summary>
		/// Removes the first sink whose m_WillChangeRecordDelegate Equals value. If a handler was
		/// added once, a second remove is a no-op, because there is no longer a match or the list
		/// is null.
		/// </summary>
		public void remove_WillChangeRecord(RecordsetEvents_WillChangeRecordEventHandler value)
		{
			bool lockTaken = false;
			try
			{
				Monitor.Enter(this, ref lockTaken);
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					int num = 0;
					if (0 < count)
					{
						do
						{
							RecordsetEvents_SinkHelper recordsetEvents_SinkHelper = (RecordsetEvents_SinkHelper)m_aEventSinkHelpers[num];
							if (recordsetEvents_SinkHelper.m_WillChangeRecordDelegate != null && recordsetEvents_SinkHelper.m_WillChangeRecordDelegate.Equals(value))
							{
								m_aEventSinkHelpers.RemoveAt(num);
								m_ConnectionPoint.Unadvise(recordsetEvents_SinkHelper.m_dwCookie);
								if (count > 1)
								{
									break;
								}
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
								break;
							}
							num++;
						}
						while (num < count);
					}
				}
			}
			finally
			{
				if (lockTaken)
				{
					Monitor.Exit(this);
				}
			}
		}

		/// <summary>
		/// Adds a RecordChangeComplete handler. Because of the lazy Init check, whichever event is
		/// subscribed first, this one included, sets up the connection point for all of them.
		/// </summary>
		public void add_RecordChangeComplete(RecordsetEvents_RecordChangeCompleteEventHandler value)
		{
			bool lockTaken = false;
			RecordsetEvents_SinkHelper recordsetEvents_SinkHelper = default(RecordsetEvents_SinkHelper);
			int pdwCookie = default(int);
			try
			{
				Monitor.Enter(this, ref lockTaken);
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				recordsetEvents_SinkHelper = new RecordsetEvents_SinkHelper();
				m_ConnectionPoint.Advise(recordsetEvents_SinkHelper, out pdwCookie);
				recordsetEvents_SinkHelper.m_dwCookie = pdwCookie;
				recordsetEvents_SinkHelper.m_RecordChangeCompleteDelegate = value;
				m_aEventSinkHelpers.Add(recordsetEvents_SinkHelper);
			}
			finally
			{
				if (lockTaken)
				{
					Monitor.Exit(this);
				}
			}
		}

		/// <summary>
		/// Matches on m_RecordChangeCompleteDelegate. The last-sink test counts sinks for every
		/// event, so the connection point survives while any handler of any event remains.
		/// </summary>
		public void remove_RecordChangeComplete(RecordsetEvents_RecordChangeCompleteEventHandler value)
		{
			bool lockTaken = false;
			try
			{
				Monitor.Enter(this, ref lockTaken);
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					int num = 0;
					if (0 < count)
					{
						do
						{
							RecordsetEvents_SinkHelper recordsetEvents_SinkHelper = (RecordsetEvents_SinkHelper)m_aEventSinkHelpers[num];
							if (recordsetEvents_SinkHelper.m_RecordChangeCompleteDelegate != null && recordsetEvents_SinkHelper.m_RecordChangeCompleteDelegate.Equals(value))
							{
								m_aEventSinkHelpers.RemoveAt(num);
								m_ConnectionPoint.Unadvise(recordsetEvents_SinkHelper.m_dwCookie);
								if (count > 1)
								{
									break;
								}
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
								break;
							}
							num++;
						}
						while (num < count);
					}
				}
			}
			finally
			{
				if (lockTaken)
				{
					Monitor.Exit(this);
				}
			}
		}

		/// <summary>
		/// Adds a WillChangeRecordset handler. Like every add_, it holds the lock across Advise, so
		/// a concurrent remove_ cannot release the connection point partway through.
		/// </summary>
		public void add_WillChangeRecordset(RecordsetEvents_WillChangeRecordsetEventHandler value)
		{
			bool lockTaken = false;
			RecordsetEvents_SinkHelper recordsetEvents_SinkHelper = default(RecordsetEvents_SinkHelper);
			int pdwCookie = default(int);
			try
			{
				Monitor.Enter(this, ref lockTaken);
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				recordsetEvents_SinkHelper = new RecordsetEvents_SinkHelper();
				m_ConnectionPoint.Advise(recordsetEvents_SinkHelper, out pdwCookie);
				recordsetEvents_SinkHelper.m_dwCookie = pdwCookie;
				recordsetEvents_SinkHelper.m_WillChangeRecordsetDelegate = value;
				m_aEventSinkHelpers.Add(recordsetEvents_SinkHelper);
			}
			finally
			{
				if (lockTaken)
				{
					Monitor.Exit(this);
				}
			}
		}

		/// <summary>
		/// Matches on m_WillChangeRecordsetDelegate; one call removes at most one sink.
		/// </summary>
		public void remove_WillChangeRecordset(RecordsetEvents_WillChangeRecordsetEventHandler value)
		{
			bool lockTaken = false;
			try
			{
				Monitor.Enter(this, ref lockTaken);
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					int num = 0;
					if (0 < count)
					{
						do
						{
							RecordsetEvents_SinkHelper recordsetEvents_SinkHelper = (RecordsetEvents_SinkHelper)m_aEventSinkHelpers[num];
							if (recordsetEvents_SinkHelper.m_WillChangeRecordsetDelegate != null && recordsetEvents_SinkHelper.m_WillChangeRecordsetDelegate.Equals(value))
							{
								m_aEventSinkHelpers.RemoveAt(num);
								m_ConnectionPoint.Unadvise(recordsetEvents_SinkHelper.m_dwCookie);
								if (count > 1)
								{
									break;
								}
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
								break;
							}
							num++;
						}
						while (num < count);
					}
				}
			}
			finally
			{
				if (lockTaken)
				{
					Monitor.Exit(this);
				}
			}
		}

		/// <summary>
		/// Adds a RecordsetChangeComplete handler on a new sink with its own cookie.
		/// </summary>
		public void add_RecordsetChangeComplete(RecordsetEvents_RecordsetChangeCompleteEventHandler value)
		{
			bool lockTaken = false;
			RecordsetEvents_SinkHelper recordsetEvents_SinkHelper = default(RecordsetEvents_SinkHelper);
			int pdwCookie = default(int);
			try
			{
				Monitor.Enter(this, ref lockTaken);
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				recordsetEvents_SinkHelper = new RecordsetEvents_SinkHelper();
				m_ConnectionPoint.Advise(recordsetEvents_SinkHelper, out pdwCookie);
				recordsetEvents_SinkHelper.m_dwCookie = pdwCookie;
				recordsetEvents_SinkHelper.m_RecordsetChangeCompleteDelegate = value;
				m_aEventSinkHelpers.Add(recordsetEvents_SinkHelper);
			}
			finally
			{
				if (lockTaken)
				{
					Monitor.Exit(this);
				}
			}
		}

		/// <summary>
		/// Matches on m_RecordsetChangeCompleteDelegate. If Advise failed right after Init, the
		/// list exists but is empty; count is then 0 and the loop is skipped.
		/// </summary>
		public void remove_RecordsetChangeComplete(RecordsetEvents_RecordsetChangeCompleteEventHandler value)
		{
			bool lockTaken = false;
			try
			{
				Monitor.Enter(this, ref lockTaken);
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					int num = 0;
					if (0 < count)
					{
						do
						{
							RecordsetEvents_SinkHelper recordsetEvents_SinkHelper = (RecordsetEvents_SinkHelper)m_aEventSinkHelpers[num];
							if (recordsetEvents_SinkHelper.m_RecordsetChangeCompleteDelegate != null && recordsetEvents_SinkHelper.m_RecordsetChangeCompleteDelegate.Equals(value))
							{
								m_aEventSinkHelpers.RemoveAt(num);
								m_ConnectionPoint.Unadvise(recordsetEvents_SinkHelper.m_dwCookie);
								if (count > 1)
								{
									break;
								}
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
								break;
							}
							num++;
						}
						while (num < count);
					}
				}
			}
			finally
			{
				if (lockTaken)
				{
					Monitor.Exit(this);
				}
			}
		}

		/// <summary>
		/// Adds a WillMove handler. A value the handler writes to adStatus passes back through the
		/// sink's ref parameter.
		/// </summary>
		public void add_WillMove(RecordsetEvents_WillMoveEventHandler value)
		{
			bool lockTaken = false;
			RecordsetEvents_SinkHelper recordsetEvents_SinkHelper = default(RecordsetEvents_SinkHelper);
			int pdwCookie = default(int);
			try
			{
				Monitor.Enter(this, ref lockTaken);
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				recordsetEvents_SinkHelper = new RecordsetEvents_SinkHelper();
				m_ConnectionPoint.Advise(recordsetEvents_SinkHelper, out pdwCookie);
				recordsetEvents_SinkHelper.m_dwCookie = pdwCookie;
				recordsetEvents_SinkHelper.m_WillMoveDelegate = value;
				m_aEventSinkHelpers.Add(recordsetEvents_SinkHelper);
			}
			finally
			{
				if (lockTaken)
				{
					Monitor.Exit(this);
				}
			}
		}

		/// <summary>
		/// Matches on m_WillMoveDelegate. The search runs in insertion order, so of two equal
		/// handlers the earlier one is removed first.
		/// </summary>
		public void remove_WillMove(RecordsetEvents_WillMoveEventHandler value)
		{
			bool lockTaken = false;
			try
			{
				Monitor.Enter(this, ref lockTaken);
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					int num = 0;
					if (0 < count)
					{
						do
						{
							RecordsetEvents_SinkHelper recordsetEvents_SinkHelper = (RecordsetEvents_SinkHelper)m_aEventSinkHelpers[num];
							if (recordsetEvents_SinkHelper.m_WillMoveDelegate != null && recordsetEvents_SinkHelper.m_WillMoveDelegate.Equals(value))
							{
								m_aEventSinkHelpers.RemoveAt(num);
								m_ConnectionPoint.Unadvise(recordsetEvents_SinkHelper.m_dwCookie);
								if (count > 1)
								{
									break;
								}
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
								break;
							}
							num++;
						}
						while (num < count);
					}
				}
			}
			finally
			{
				if (lockTaken)
				{
					Monitor.Exit(this);
				}
			}
		}

		/// <summary>
		/// Adds a MoveComplete handler. The cookie from Advise is copied onto the sink before the
		/// sink joins the list.
		/// </summary>
		public void add_MoveComplete(RecordsetEvents_MoveCompleteEventHandler value)
		{
			bool lockTaken = false;
			RecordsetEvents_SinkHelper recordsetEvents_SinkHelper = default(RecordsetEvents_SinkHelper);
			int pdwCookie = default(int);
			try
			{
				Monitor.Enter(this, ref lockTaken);
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				recordsetEvents_SinkHelper = new RecordsetEvents_SinkHelper();
				m_ConnectionPoint.Advise(recordsetEvents_SinkHelper, out pdwCookie);
				recordsetEvents_SinkHelper.m_dwCookie = pdwCookie;
				recordsetEvents_SinkHelper.m_MoveCompleteDelegate = value;
				m_aEventSinkHelpers.Add(recordsetEvents_SinkHelper);
			}
			finally
			{
				if (lockTaken)
				{
					Monitor.Exit(this);
				}
			}
		}

		/// <summary>
		/// Matches on m_MoveCompleteDelegate and then unadvises with that sink's own cookie,
		/// leaving the other sinks on the same connection point advised.
		/// </summary>
		public void remove_MoveComplete(RecordsetEvents_MoveCompleteEventHandler value)
		{
			bool lockTaken = false;
			try
			{
				Monitor.Enter(this, ref lockTaken);
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					int num = 0;
					if (0 < count)
					{
						do
						{
							RecordsetEvents_SinkHelper recordsetEvents_SinkHelper = (RecordsetEvents_SinkHelper)m_aEventSinkHelpers[num];
							if (recordsetEvents_SinkHelper.m_MoveCompleteDelegate != null && recordsetEvents_SinkHelper.m_MoveCompleteDelegate.Equals(value))
							{
								m_aEventSinkHelpers.RemoveAt(num);
								m_ConnectionPoint.Unadvise(recordsetEvents_SinkHelper.m_dwCookie);
								if (count > 1)
								{
									break;
								}
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
								break;
							}
							num++;
						}
						while (num < count);
					}
				}
			}
			finally
			{
				if (lockTaken)
				{
					Monitor.Exit(this);
				}
			}
		}

		/// <summary>
		/// Adds an EndOfRecordset handler. Through the sink, the handler can set the ref fMoreData
		/// flag as well as adStatus.
		/// </summary>
		public void add_EndOfRecordset(RecordsetEvents_EndOfRecordsetEventHandler value)
		{
			bool lockTaken = false;
			RecordsetEvents_SinkHelper recordsetEvents_SinkHelper = default(RecordsetEvents_SinkHelper);
			int pdwCookie = default(int);
			try
			{
				Monitor.Enter(this, ref lockTaken);
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				recordsetEvents_SinkHelper = new RecordsetEvents_SinkHelper();
				m_ConnectionPoint.Advise(recordsetEvents_SinkHelper, out pdwCookie);
				recordsetEvents_SinkHelper.m_dwCookie = pdwCookie;
				recordsetEvents_SinkHelper.m_EndOfRecordsetDelegate = value;
				m_aEventSinkHelpers.Add(recordsetEvents_SinkHelper);
			}
			finally
			{
				if (lockTaken)
				{
					Monitor.Exit(this);
				}
			}
		}

		/// <summary>
		/// Matches on m_EndOfRecordsetDelegate. A null value never matches, because sinks with a
		/// null field are skipped and Equals(null) on a delegate is false.
		/// </summary>
		public void remove_EndOfRecordset(RecordsetEvents_EndOfRecordsetEventHandler value)
		{
			bool lockTaken = false;
			try
			{
				Monitor.Enter(this, ref lockTaken);
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					int num = 0;
					if (0 < count)
					{
						do
						{
							RecordsetEvents_SinkHelper recordsetEvents_SinkHelper = (RecordsetEvents_SinkHelper)m_aEventSinkHelpers[num];
							if (recordsetEvents_SinkHelper.m_EndOfRecordsetDelegate != null && recordsetEvents_SinkHelper.m_EndOfRecordsetDelegate.Equals(value))
							{
								m_aEventSinkHelpers.RemoveAt(num);
								m_ConnectionPoint.Unadvise(recordsetEvents_SinkHelper.m_dwCookie);
								if (count > 1)
								{
									break;
								}
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
								break;
							}
							num++;
						}
						while (num < count);
					}
				}
			}
			finally
			{
				if (lockTaken)
				{
					Monitor.Exit(this);
				}
			}
		}

		/// <summary>
		/// Adds a FetchProgress handler, which receives the progress and maximum values that the
		/// sink passes through.
		/// </summary>
		public void add_FetchProgress(RecordsetEvents_FetchProgressEventHandler value)
		{
			bool lockTaken = false;
			RecordsetEvents_SinkHelper recordsetEvents_SinkHelper = default(RecordsetEvents_SinkHelper);
			int pdwCookie = default(int);
			try
			{
				Monitor.Enter(this, ref lockTaken);
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				recordsetEvents_SinkHelper = new RecordsetEvents_SinkHelper();
				m_ConnectionPoint.Advise(recordsetEvents_SinkHelper, out pdwCookie);
				recordsetEvents_SinkHelper.m_dwCookie = pdwCookie;
				recordsetEvents_SinkHelper.m_FetchProgressDelegate = value;
				m_aEventSinkHelpers.Add(recordsetEvents_SinkHelper);
			}
			finally
			{
				if (lockTaken)
				{
					Monitor.Exit(this);
				}
			}
		}

		/// <summary>
		/// Matches on m_FetchProgressDelegate. If Unadvise throws, the sink is already out of the
		/// list, and the finally block still releases the lock.
		/// </summary>
		public void remove_FetchProgress(RecordsetEvents_FetchProgressEventHandler value)
		{
			bool lockTaken = false;
			try
			{
				Monitor.Enter(this, ref lockTaken);
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					int num = 0;
					if (0 < count)
					{
						do
						{
							RecordsetEvents_SinkHelper recordsetEvents_SinkHelper = (RecordsetEvents_SinkHelper)m_aEventSinkHelpers[num];
							if (recordsetEvents_SinkHelper.m_FetchProgressDelegate != null && recordsetEvents_SinkHelper.m_FetchProgressDelegate.Equals(value))
							{
								m_aEventSinkHelpers.RemoveAt(num);
								m_ConnectionPoint.Unadvise(recordsetEvents_SinkHelper.m_dwCookie);
								if (count > 1)
								{
									break;
								}
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
								break;
							}
							num++;
						}
						while (num < count);
					}
				}
			}
			finally
			{
				if (lockTaken)
				{
					Monitor.Exit(this);
				}
			}
		}

		/// <summary>
		/// Adds a FetchComplete handler, sharing the same list and connection point as the other
		/// ten add_ methods.
		/// </summary>
		public void add_FetchComplete(RecordsetEvents_FetchCompleteEventHandler value)
		{
			bool lockTaken = false;
			RecordsetEvents_SinkHelper recordsetEvents_SinkHelper = default(RecordsetEvents_SinkHelper);
			int pdwCookie = default(int);
			try
			{
				Monitor.Enter(this, ref lockTaken);
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				recordsetEvents_SinkHelper = new RecordsetEvents_SinkHelper();
				m_ConnectionPoint.Advise(recordsetEvents_SinkHelper, out pdwCookie);
				recordsetEvents_SinkHelper.m_dwCookie = pdwCookie;
				recordsetEvents_SinkHelper.m_FetchCompleteDelegate = value;
				m_aEventSinkHelpers.Add(recordsetEvents_SinkHelper);
			}
			finally
			{
				if (lockTaken)
				{
					Monitor.Exit(this);
				}
			}
		}

		/// <summary>
		/// Matches on m_FetchCompleteDelegate, with the same last-sink release as the other remove_
		/// methods.
		/// </summary>
		public void remove_FetchComplete(RecordsetEvents_FetchCompleteEventHandler value)
		{
			bool lockTaken = false;
			try
			{
				Monitor.Enter(this, ref lockTaken);
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					int num = 0;
					if (0 < count)
					{
						do
						{
							RecordsetEvents_SinkHelper recordsetEvents_SinkHelper = (RecordsetEvents_SinkHelper)m_aEventSinkHelpers[num];
							if (recordsetEvents_SinkHelper.m_FetchCompleteDelegate != null && recordsetEvents_SinkHelper.m_FetchCompleteDelegate.Equals(value))
							{
								m_aEventSinkHelpers.RemoveAt(num);
								m_ConnectionPoint.Unadvise(recordsetEvents_SinkHelper.m_dwCookie);
								if (count > 1)
								{
									break;
								}
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
								break;
							}
							num++;
						}
						while (num < count);
					}
				}
			}
			finally
			{
				if (lockTaken)
				{
					Monitor.Exit(this);
				}
			}
		}

		/// <summary>
		/// Only stores the container; nothing is looked up or advised until the first add_ call.
		/// The cast throws InvalidCastException if the object does not support
		/// IConnectionPointContainer.
		/// </summary>
		public RecordsetEvents_EventProvider(object container)
		{
			m_ConnectionPointContainer = (IConnectionPointContainer)container;
		}

		public void Dispose()
		{
			// Looks up the non-public instance method named Finalize on the runtime type by
			// reflection and invokes it on this object.
			GetType().GetMethod("Finalize", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(this, null);
			// Stops the garbage collector from calling the finalizer later, after it has just been
			// run here.
			GC.SuppressFinalize(this);
		}
	}
}

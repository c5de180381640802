/*
 * Connects a COM event source to .NET handlers by advising one sink object per subscribed handler
 * on a single connection point, which is found on the container passed to the constructor. The
 * connection point is looked up lazily by Init on the first add_ call. Each add_ method then
 * advises a fresh sink carrying its cookie and one handler, and appends it to a list shared by
 * every event kind. Each remove_ method finds the first sink holding an equal handler and
 * unadvises it. When that sink was the last of any kind, the method releases the connection point
 * and clears the list, so a later add_ starts over. Every add_ and remove_ body locks on the
 * instance, which serializes changes to the shared fields.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;

namespace bellaRix
{
	internal sealed partial class __clsAcatLink_EventProvider : __clsAcatLink_Event, IDisposable
	{
		/// <summary>
		/// Set once by the constructor; Init queries it for the connection point each time the
		/// provider goes from no sinks to one.
		/// </summary>
		private IConnectionPointContainer m_ConnectionPointContainer;

		/// <summary>
		/// Holds one sink per subscribed handler, of any event kind. It is null before the first
		/// add and again after the last sink is removed, so remove calls in either state do
		/// nothing.
		/// </summary>
		private System.Collections.ArrayList m_aEventSinkHelpers;

		/// <summary>
		/// Null means no live connection. The add methods test it to decide whether Init must run,
		/// and the remove methods reset it to null together with the list.
		/// </summary>
		private IConnectionPoint m_ConnectionPoint;

		/// <summary>
		/// Looks up the connection point for one fixed interface id and starts an empty sink list.
		/// It is called only from the add methods, with the instance lock held and no connection
		/// point cached.
		/// </summary>
		private void Init()
		{
			IConnectionPoint connectionPoint = null;
			Guid iID = new Guid(new byte[] { 130, 211, 132, 14, 23, 52, 95, 76, 190, 203, 82, 190, 177, 18, 118, 179 });
			// This interface's FindConnectionPoint returns void, so a failing HRESULT surfaces as
			// an exception, and neither field below is assigned.
			m_ConnectionPointContainer.FindConnectionPoint(ref iID, out connectionPoint);
			m_ConnectionPoint = connectionPoint;
			m_aEventSinkHelpers = new System.Collections.ArrayList();
		}

		/// <summary>
		/// Each call advises its own sink, so adding the same handler twice gives two sinks with
		/// different cookies; one remove call undoes only one of them.
		/// </summary>
		public void add_PassVehicle(__clsAcatLink_PassVehicleEventHandler value)
		{
			lock (this)
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				__clsAcatLink_SinkHelper __clsAcatLink_SinkHelper = new __clsAcatLink_SinkHelper();
				int pdwCookie = 0;
				// If Advise throws, the sink is never added to the list, so every listed sink
				// holds a cookie from a successful Advise.
				m_ConnectionPoint.Advise(__clsAcatLink_SinkHelper, out pdwCookie);
				// The cookie stays on the sink because Unadvise in the remove methods needs it to
				// end exactly this subscription.
				__clsAcatLink_SinkHelper.m_dwCookie = pdwCookie;
				__clsAcatLink_SinkHelper.m_PassVehicleDelegate = value;
				m_aEventSinkHelpers.Add(__clsAcatLink_SinkHelper);
			}
		}

		/// <summary>
		/// Compares value only against each sink's PassVehicle delegate, so sinks created for other
		/// event kinds are never matched here.
		/// </summary>
		public void remove_PassVehicle(__clsAcatLink_PassVehicleEventHandler value)
		{
			lock (this)
			{
				if (m_aEventSinkHelpers != null)
				{
					// Count is taken before RemoveAt and covers sinks of all kinds. With one
					// PassVehicle sink and one QuitCat sink, removing the PassVehicle handler sees
					// count 2, breaks, and leaves the connection open for the QuitCat sink.
					int count = m_aEventSinkHelpers.Count;
					for (int i = 0; i < count; i++)
					{
						__clsAcatLink_SinkHelper __clsAcatLink_SinkHelper = (__clsAcatLink_SinkHelper)m_aEventSinkHelpers[i];
						// Delegate equality compares target and method, so a new delegate wrapping
						// the same instance method still matches the stored one.
						if (__clsAcatLink_SinkHelper.m_PassVehicleDelegate != null && __clsAcatLink_SinkHelper.m_PassVehicleDelegate.Equals(value))
						{
							// Only the first match is removed; the break that follows also keeps
							// the loop from indexing the shortened list with the old count.
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(__clsAcatLink_SinkHelper.m_dwCookie);
							// A count above 1 means other sinks remain after this removal, so the
							// shared connection point must stay alive.
							if (count > 1)
							{
								break;
							}
							// Count was 1, so the list is now empty. A COM connection point's
							// runtime callable wrapper is released (a managed one has none), and
							// both fields are cleared so the next add starts again from Init.
							if (Marshal.IsComObject(m_ConnectionPoint)) Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
							break;
						}
					}
				}
			}
		}

		/// <summary>
		/// Same steps as add_PassVehicle, storing the handler in the B101DpCheck slot of a new
		/// sink; the first add of any kind triggers Init.
		/// </summary>
		public void add_B101DpCheck(__clsAcatLink_B101DpCheckEventHandler value)
		{
			lock (this)
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				__clsAcatLink_SinkHelper __clsAcatLink_SinkHelper = new __clsAcatLink_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(__clsAcatLink_SinkHelper, out pdwCookie);
				__clsAcatLink_SinkHelper.m_dwCookie = pdwCookie;
				__clsAcatLink_SinkHelper.m_B101DpCheckDelegate = value;
				m_aEventSinkHelpers.Add(__clsAcatLink_SinkHelper);
			}
		}

		/// <summary>
		/// Finds the first sink whose B101DpCheck delegate equals value; a handler that was never
		/// added leaves the list and connection untouched.
		/// </summary>
		public void remove_B101DpCheck(__clsAcatLink_B101DpCheckEventHandler value)
		{
			lock (this)
			{
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					for (int i = 0; i < count; i++)
					{
						__clsAcatLink_SinkHelper __clsAcatLink_SinkHelper = (__clsAcatLink_SinkHelper)m_aEventSinkHelpers[i];
						if (__clsAcatLink_SinkHelper.m_B101DpCheckDelegate != null && __clsAcatLink_SinkHelper.m_B101DpCheckDelegate.Equals(value))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(__clsAcatLink_SinkHelper.m_dwCookie);
							if (count > 1)
							{
								break;
							}
							// Reached only when the removed sink was the sole sink of any kind.
							if (Marshal.IsComObject(m_ConnectionPoint)) Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
							break;
						}
					}
				}
			}
		}

		/// <summary>
		/// Advises a new sink that carries only the B101FreeChk handler, creating the connection
		/// first if no sink exists.
		/// </summary>
		public void add_B101FreeChk(__clsAcatLink_B101FreeChkEventHandler value)
		{
			lock (this)
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				__clsAcatLink_SinkHelper __clsAcatLink_SinkHelper = new __clsAcatLink_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(__clsAcatLink_SinkHelper, out pdwCookie);
				__clsAcatLink_SinkHelper.m_dwCookie = pdwCookie;
				__clsAcatLink_SinkHelper.m_B101FreeChkDelegate = value;
				m_aEventSinkHelpers.Add(__clsAcatLink_SinkHelper);
			}
		}

		/// <summary>
		/// Removes at most one B101FreeChk sink per call; other kinds' sinks still count toward
		/// keeping the connection.
		/// </summary>
		public void remove_B101FreeChk(__clsAcatLink_B101FreeChkEventHandler value)
		{
			lock (this)
			{
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					for (int i = 0; i < count; i++)
					{
						__clsAcatLink_SinkHelper __clsAcatLink_SinkHelper = (__clsAcatLink_SinkHelper)m_aEventSinkHelpers[i];
						if (__clsAcatLink_SinkHelper.m_B101FreeChkDelegate != null && __clsAcatLink_SinkHelper.m_B101FreeChkDelegate.Equals(value))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(__clsAcatLink_SinkHelper.m_dwCookie);
							if (count > 1)
							{
								break;
							}
							if (Marshal.IsComObject(m_ConnectionPoint)) Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
							break;
						}
					}
				}
			}
		}

		/// <summary>
		/// Same lazy-init and advise sequence, with the handler kept in the sink's B101Password
		/// slot.
		/// </summary>
		public void add_B101Password(__clsAcatLink_B101PasswordEventHandler value)
		{
			lock (this)
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				__clsAcatLink_SinkHelper __clsAcatLink_SinkHelper = new __clsAcatLink_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(__clsAcatLink_SinkHelper, out pdwCookie);
				__clsAcatLink_SinkHelper.m_dwCookie = pdwCookie;
				__clsAcatLink_SinkHelper.m_B101PasswordDelegate = value;
				m_aEventSinkHelpers.Add(__clsAcatLink_SinkHelper);
			}
		}

		/// <summary>
		/// Matches on the B101Password slot only; a null value never matches, because a sink whose
		/// slot is null is skipped before Equals runs.
		/// </summary>
		public void remove_B101Password(__clsAcatLink_B101PasswordEventHandler value)
		{
			lock (this)
			{
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					for (int i = 0; i < count; i++)
					{
						__clsAcatLink_SinkHelper __clsAcatLink_SinkHelper = (__clsAcatLink_SinkHelper)m_aEventSinkHelpers[i];
						if (__clsAcatLink_SinkHelper.m_B101PasswordDelegate != null && __clsAcatLink_SinkHelper.m_B101PasswordDelegate.Equals(value))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(__clsAcatLink_SinkHelper.m_dwCookie);
							if (count > 1)
							{
								break;
							}
							if (Marshal.IsComObject(m_ConnectionPoint)) Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
							break;
						}
					}
				}
			}
		}

		/// <summary>
		/// Subscribes a B101UoiCheck handler through its own sink and cookie on the shared
		/// connection point.
		/// </summary>
		public void add_B101UoiCheck(__clsAcatLink_B101UoiCheckEventHandler value)
		{
			lock (this)
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				__clsAcatLink_SinkHelper __clsAcatLink_SinkHelper = new __clsAcatLink_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(__clsAcatLink_SinkHelper, out pdwCookie);
				__clsAcatLink_SinkHelper.m_dwCookie = pdwCookie;
				__clsAcatLink_SinkHelper.m_B101UoiCheckDelegate = value;
				m_aEventSinkHelpers.Add(__clsAcatLink_SinkHelper);
			}
		}

		/// <summary>
		/// Unadvises the first sink whose B101UoiCheck delegate equals value and tears down the
		/// connection if it was the last sink.
		/// </summary>
		public void remove_B101UoiCheck(__clsAcatLink_B101UoiCheckEventHandler value)
		{
			lock (this)
			{
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					for (int i = 0; i < count; i++)
					{
						__clsAcatLink_SinkHelper __clsAcatLink_SinkHelper = (__clsAcatLink_SinkHelper)m_aEventSinkHelpers[i];
						if (__clsAcatLink_SinkHelper.m_B101UoiCheckDelegate != null && __clsAcatLink_SinkHelper.m_B101UoiCheckDelegate.Equals(value))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(__clsAcatLink_SinkHelper.m_dwCookie);
							if (count > 1)
							{
								break;
							}
							if (Marshal.IsComObject(m_ConnectionPoint)) Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
							break;
						}
					}
				}
			}
		}

		/// <summary>
		/// Adds a sink for a PassPartToPOS handler, initializing the connection point when none is
		/// cached.
		/// </summary>
		public void add_PassPartToPOS(__clsAcatLink_PassPartToPOSEventHandler value)
		{
			lock (this)
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				__clsAcatLink_SinkHelper __clsAcatLink_SinkHelper = new __clsAcatLink_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(__clsAcatLink_SinkHelper, out pdwCookie);
				__clsAcatLink_SinkHelper.m_dwCookie = pdwCookie;
				__clsAcatLink_SinkHelper.m_PassPartToPOSDelegate = value;
				m_aEventSinkHelpers.Add(__clsAcatLink_SinkHelper);
			}
		}

		/// <summary>
		/// Same search-and-unadvise logic, keyed on the PassPartToPOS slot.
		/// </summary>
		public void remove_PassPartToPOS(__clsAcatLink_PassPartToPOSEventHandler value)
		{
			lock (this)
			{
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					for (int i = 0; i < count; i++)
					{
						__clsAcatLink_SinkHelper __clsAcatLink_SinkHelper = (__clsAcatLink_SinkHelper)m_aEventSinkHelpers[i];
						if (__clsAcatLink_SinkHelper.m_PassPartToPOSDelegate != null && __clsAcatLink_SinkHelper.m_PassPartToPOSDelegate.Equals(value))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(__clsAcatLink_SinkHelper.m_dwCookie);
							if (count > 1)
							{
								break;
							}
							if (Marshal.IsComObject(m_ConnectionPoint)) Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
							break;
						}
					}
				}
			}
		}

		/// <summary>
		/// Creates and advises a sink holding the SetPrinter handler, then records it in the shared
		/// list.
		/// </summary>
		public void add_SetPrinter(__clsAcatLink_SetPrinterEventHandler value)
		{
			lock (this)
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				__clsAcatLink_SinkHelper __clsAcatLink_SinkHelper = new __clsAcatLink_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(__clsAcatLink_SinkHelper, out pdwCookie);
				__clsAcatLink_SinkHelper.m_dwCookie = pdwCookie;
				__clsAcatLink_SinkHelper.m_SetPrinterDelegate = value;
				m_aEventSinkHelpers.Add(__clsAcatLink_SinkHelper);
			}
		}

		/// <summary>
		/// Removes the first sink with an equal SetPrinter delegate; repeated removes are needed to
		/// undo repeated adds.
		/// </summary>
		public void remove_SetPrinter(__clsAcatLink_SetPrinterEventHandler value)
		{
			lock (this)
			{
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					for (int i = 0; i < count; i++)
					{
						__clsAcatLink_SinkHelper __clsAcatLink_SinkHelper = (__clsAcatLink_SinkHelper)m_aEventSinkHelpers[i];
						if (__clsAcatLink_SinkHelper.m_SetPrinterDelegate != null && __clsAcatLink_SinkHelper.m_SetPrinterDelegate.Equals(value))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(__clsAcatLink_SinkHelper.m_dwCookie);
							if (count > 1)
							{
								break;
							}
							if (Marshal.IsComObject(m_ConnectionPoint)) Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
							break;
						}
					}
				}
			}
		}

		/// <summary>
		/// Subscribes a ShowB101MISC handler through a new sink, with the same lazy Init as the
		/// other add methods.
		/// </summary>
		public void add_ShowB101MISC(__clsAcatLink_ShowB101MISCEventHandler value)
		{
			lock (this)
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				__clsAcatLink_SinkHelper __clsAcatLink_SinkHelper = new __clsAcatLink_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(__clsAcatLink_SinkHelper, out pdwCookie);
				__clsAcatLink_SinkHelper.m_dwCookie = pdwCookie;
				__clsAcatLink_SinkHelper.m_ShowB101MISCDelegate = value;
				m_aEventSinkHelpers.Add(__clsAcatLink_SinkHelper);
			}
		}

		/// <summary>
		/// Keyed on the ShowB101MISC slot; the connection is released only when no sinks of any
		/// kind remain.
		/// </summary>
		public void remove_ShowB101MISC(__clsAcatLink_ShowB101MISCEventHandler value)
		{
			lock (this)
			{
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					for (int i = 0; i < count; i++)
					{
						__clsAcatLink_SinkHelper __clsAcatLink_SinkHelper = (__clsAcatLink_SinkHelper)m_aEventSinkHelpers[i];
						if (__clsAcatLink_SinkHelper.m_ShowB101MISCDelegate != null && __clsAcatLink_SinkHelper.m_ShowB101MISCDelegate.Equals(value))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(__clsAcatLink_SinkHelper.m_dwCookie);
							if (count > 1)
							{
								break;
							}
							if (Marshal.IsComObject(m_ConnectionPoint)) Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
							break;
						}
					}
				}
			}
		}

		/// <summary>
		/// Advises a sink for the ShowB214 handler and stores its cookie for later Unadvise.
		/// </summary>
		public void add_ShowB214(__clsAcatLink_ShowB214EventHandler value)
		{
			lock (this)
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				__clsAcatLink_SinkHelper __clsAcatLink_SinkHelper = new __clsAcatLink_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(__clsAcatLink_SinkHelper, out pdwCookie);
				__clsAcatLink_SinkHelper.m_dwCookie = pdwCookie;
				__clsAcatLink_SinkHelper.m_ShowB214Delegate = value;
				m_aEventSinkHelpers.Add(__clsAcatLink_SinkHelper);
			}
		}

		/// <summary>
		/// Finds and unadvises the first matching ShowB214 sink.
		/// </summary>
		public void remove_ShowB214(__clsAcatLink_ShowB214EventHandler value)
		{
			lock (this)
			{
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					for (int i = 0; i < count; i++)
					{
						__clsAcatLink_SinkHelper __clsAcatLink_SinkHelper = (__clsAcatLink_SinkHelper)m_aEventSinkHelpers[i];
						if (__clsAcatLink_SinkHelper.m_ShowB214Delegate != null && __clsAcatLink_SinkHelper.m_ShowB214Delegate.Equals(value))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(__clsAcatLink_SinkHelper.m_dwCookie);
							if (count > 1)
							{
								break;
							}
							if (Marshal.IsComObject(m_ConnectionPoint)) Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
							break;
						}
					}
				}
			}
		}

		/// <summary>
		/// Adds a ShowB222 sink through the same advise sequence.
		/// </summary>
		public void add_ShowB222(__clsAcatLink_ShowB222EventHandler value)
		{
			lock (this)
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				__clsAcatLink_SinkHelper __clsAcatLink_SinkHelper = new __clsAcatLink_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(__clsAcatLink_SinkHelper, out pdwCookie);
				__clsAcatLink_SinkHelper.m_dwCookie = pdwCookie;
				__clsAcatLink_SinkHelper.m_ShowB222Delegate = value;
				m_aEventSinkHelpers.Add(__clsAcatLink_SinkHelper);
			}
		}

		/// <summary>
		/// Same removal rules, keyed on the ShowB222 delegate.
		/// </summary>
		public void remove_ShowB222(__clsAcatLink_ShowB222EventHandler value)
		{
			lock (this)
			{
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					for (int i = 0; i < count; i++)
					{
						__clsAcatLink_SinkHelper __clsAcatLink_SinkHelper = (__clsAcatLink_SinkHelper)m_aEventSinkHelpers[i];
						if (__clsAcatLink_SinkHelper.m_ShowB222Delegate != null && __clsAcatLink_SinkHelper.m_ShowB222Delegate.Equals(value))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(__clsAcatLink_SinkHelper.m_dwCookie);
							if (count > 1)
							{
								break;
							}
							if (Marshal.IsComObject(m_ConnectionPoint)) Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
							break;
						}
					}
				}
			}
		}

		/// <summary>
		/// Advises a sink carrying the GetPrices handler, creating the connection on first use.
		/// </summary>
		public void add_GetPrices(__clsAcatLink_GetPricesEventHandler value)
		{
			lock (this)
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				__clsAcatLink_SinkHelper __clsAcatLink_SinkHelper = new __clsAcatLink_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(__clsAcatLink_SinkHelper, out pdwCookie);
				__clsAcatLink_SinkHelper.m_dwCookie = pdwCookie;
				__clsAcatLink_SinkHelper.m_GetPricesDelegate = value;
				m_aEventSinkHelpers.Add(__clsAcatLink_SinkHelper);
			}
		}

		/// <summary>
		/// Removes one GetPrices sink per call and releases the connection point after the last
		/// sink of any kind.
		/// </summary>
		public void remove_GetPrices(__clsAcatLink_GetPricesEventHandler value)
		{
			lock (this)
			{
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					for (int i = 0; i < count; i++)
					{
						__clsAcatLink_SinkHelper __clsAcatLink_SinkHelper = (__clsAcatLink_SinkHelper)m_aEventSinkHelpers[i];
						if (__clsAcatLink_SinkHelper.m_GetPricesDelegate != null && __clsAcatLink_SinkHelper.m_GetPricesDelegate.Equals(value))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(__clsAcatLink_SinkHelper.m_dwCookie);
							if (count > 1)
							{
								break;
							}
							if (Marshal.IsComObject(m_ConnectionPoint)) Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
							break;
						}
					}
				}
			}
		}

		/// <summary>
		/// Subscribes a QuitCat handler with its own sink and cookie.
		/// </summary>
		public void add_QuitCat(__clsAcatLink_QuitCatEventHandler value)
		{
			lock (this)
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				__clsAcatLink_SinkHelper __clsAcatLink_SinkHelper = new __clsAcatLink_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(__clsAcatLink_SinkHelper, out pdwCookie);
				__clsAcatLink_SinkHelper.m_dwCookie = pdwCookie;
				__clsAcatLink_SinkHelper.m_QuitCatDelegate = value;
				m_aEventSinkHelpers.Add(__clsAcatLink_SinkHelper);
			}
		}

		/// <summary>
		/// Matches the QuitCat slot; if the list is already null because every sink was removed,
		/// the call does nothing.
		/// </summary>
		public void remove_QuitCat(__clsAcatLink_QuitCatEventHandler value)
		{
			lock (this)
			{
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					for (int i = 0; i < count; i++)
					{
						__clsAcatLink_SinkHelper __clsAcatLink_SinkHelper = (__clsAcatLink_SinkHelper)m_aEventSinkHelpers[i];
						if (__clsAcatLink_SinkHelper.m_QuitCatDelegate != null && __clsAcatLink_SinkHelper.m_QuitCatDelegate.Equals(value))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(__clsAcatLink_SinkHelper.m_dwCookie);
							if (count > 1)
							{
								break;
							}
							if (Marshal.IsComObject(m_ConnectionPoint)) Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
							break;
						}
					}
				}
			}
		}

		/// <summary>
		/// Only casts the container; no COM call happens until the first handler is added. A
		/// container that does not implement IConnectionPointContainer fails here with
		/// InvalidCastException.
		/// </summary>
		public __clsAcatLink_EventProvider(object container)
		{
			m_ConnectionPointContainer = (IConnectionPointContainer)container;
		}

		/// <summary>
		/// Runs the class's Finalize cleanup directly, then calls GC.SuppressFinalize so the
		/// runtime does not finalize this instance later.
		/// </summary>
		public void Dispose()
		{
			Finalize();
			GC.SuppressFinalize(this);
		}
	}
}

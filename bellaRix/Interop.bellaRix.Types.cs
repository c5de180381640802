// The rest of the interop for the bellaRix COM server (the event provider is in
// Interop.bellaRix.cs). There is no COM here: the coclasses clsConnectClass and clsAcatLinkClass are
// managed classes that hand on to the point-of-sale stand-in, PosLink.TillLink (stubs/PosLink), so
// that "New clsConnect" reaches it without activation. The till's link is the connection point
// container that the event provider advises its sinks on.
using System;
using System.Runtime.InteropServices;

namespace bellaRix
{
	public delegate void __clsAcatLink_PassVehicleEventHandler(ref string vehicle);
	public delegate void __clsAcatLink_B101DpCheckEventHandler(ref string part, ref string qty, ref string msg);
	public delegate void __clsAcatLink_B101FreeChkEventHandler(ref string branch, ref string part, ref string qty, ref int rc);
	public delegate void __clsAcatLink_B101PasswordEventHandler(ref string code, ref int rc);
	public delegate void __clsAcatLink_B101UoiCheckEventHandler(ref string part, ref string qty);
	public delegate void __clsAcatLink_PassPartToPOSEventHandler(ref string part);
	public delegate void __clsAcatLink_SetPrinterEventHandler(ref int printer, ref string report, ref int option);
	public delegate void __clsAcatLink_ShowB101MISCEventHandler(ref string part);
	public delegate void __clsAcatLink_ShowB214EventHandler(ref string part);
	public delegate void __clsAcatLink_ShowB222EventHandler(ref string part);
	public delegate void __clsAcatLink_GetPricesEventHandler(ref string part, ref string prefSupp, ref string cust1, ref string cust2, ref string reply);
	public delegate void __clsAcatLink_QuitCatEventHandler(ref string command);

	/// <summary>The source interface that clsAcatLink raises its events on; the sinks implement it.</summary>
	[Guid("0E84D382-3417-4C5F-BECB-52BEB11276B3")]
	public interface __clsAcatLink
	{
		void PassVehicle(ref string vehicle);
		void B101DpCheck(ref string part, ref string qty, ref string msg);
		void B101FreeChk(ref string branch, ref string part, ref string qty, ref int rc);
		void B101Password(ref string code, ref int rc);
		void B101UoiCheck(ref string part, ref string qty);
		void PassPartToPOS(ref string part);
		void SetPrinter(ref int printer, ref string report, ref int option);
		void ShowB101MISC(ref string part);
		void ShowB214(ref string part);
		void ShowB222(ref string part);
		void GetPrices(ref string part, ref string prefSupp, ref string cust1, ref string cust2, ref string reply);
		void QuitCat(ref string command);
	}

	[ComEventInterface(typeof(__clsAcatLink), typeof(__clsAcatLink_EventProvider))]
	public interface __clsAcatLink_Event
	{
		event __clsAcatLink_PassVehicleEventHandler PassVehicle;
		event __clsAcatLink_B101DpCheckEventHandler B101DpCheck;
		event __clsAcatLink_B101FreeChkEventHandler B101FreeChk;
		event __clsAcatLink_B101PasswordEventHandler B101Password;
		event __clsAcatLink_B101UoiCheckEventHandler B101UoiCheck;
		event __clsAcatLink_PassPartToPOSEventHandler PassPartToPOS;
		event __clsAcatLink_SetPrinterEventHandler SetPrinter;
		event __clsAcatLink_ShowB101MISCEventHandler ShowB101MISC;
		event __clsAcatLink_ShowB214EventHandler ShowB214;
		event __clsAcatLink_ShowB222EventHandler ShowB222;
		event __clsAcatLink_GetPricesEventHandler GetPrices;
		event __clsAcatLink_QuitCatEventHandler QuitCat;
	}

	/// <summary>One sink per subscription: it hands the event on to the one delegate that is set.</summary>
	internal sealed class __clsAcatLink_SinkHelper : __clsAcatLink
	{
		public int m_dwCookie;
		public __clsAcatLink_PassVehicleEventHandler m_PassVehicleDelegate;
		public __clsAcatLink_B101DpCheckEventHandler m_B101DpCheckDelegate;
		public __clsAcatLink_B101FreeChkEventHandler m_B101FreeChkDelegate;
		public __clsAcatLink_B101PasswordEventHandler m_B101PasswordDelegate;
		public __clsAcatLink_B101UoiCheckEventHandler m_B101UoiCheckDelegate;
		public __clsAcatLink_PassPartToPOSEventHandler m_PassPartToPOSDelegate;
		public __clsAcatLink_SetPrinterEventHandler m_SetPrinterDelegate;
		public __clsAcatLink_ShowB101MISCEventHandler m_ShowB101MISCDelegate;
		public __clsAcatLink_ShowB214EventHandler m_ShowB214Delegate;
		public __clsAcatLink_ShowB222EventHandler m_ShowB222Delegate;
		public __clsAcatLink_GetPricesEventHandler m_GetPricesDelegate;
		public __clsAcatLink_QuitCatEventHandler m_QuitCatDelegate;
		public void PassVehicle(ref string vehicle) => m_PassVehicleDelegate?.Invoke(ref vehicle);
		public void B101DpCheck(ref string part, ref string qty, ref string msg) => m_B101DpCheckDelegate?.Invoke(ref part, ref qty, ref msg);
		public void B101FreeChk(ref string branch, ref string part, ref string qty, ref int rc) => m_B101FreeChkDelegate?.Invoke(ref branch, ref part, ref qty, ref rc);
		public void B101Password(ref string code, ref int rc) => m_B101PasswordDelegate?.Invoke(ref code, ref rc);
		public void B101UoiCheck(ref string part, ref string qty) => m_B101UoiCheckDelegate?.Invoke(ref part, ref qty);
		public void PassPartToPOS(ref string part) => m_PassPartToPOSDelegate?.Invoke(ref part);
		public void SetPrinter(ref int printer, ref string report, ref int option) => m_SetPrinterDelegate?.Invoke(ref printer, ref report, ref option);
		public void ShowB101MISC(ref string part) => m_ShowB101MISCDelegate?.Invoke(ref part);
		public void ShowB214(ref string part) => m_ShowB214Delegate?.Invoke(ref part);
		public void ShowB222(ref string part) => m_ShowB222Delegate?.Invoke(ref part);
		public void GetPrices(ref string part, ref string prefSupp, ref string cust1, ref string cust2, ref string reply) => m_GetPricesDelegate?.Invoke(ref part, ref prefSupp, ref cust1, ref cust2, ref reply);
		public void QuitCat(ref string command) => m_QuitCatDelegate?.Invoke(ref command);
	}

	internal sealed partial class __clsAcatLink_EventProvider
	{
		event __clsAcatLink_PassVehicleEventHandler __clsAcatLink_Event.PassVehicle { add => add_PassVehicle(value); remove => remove_PassVehicle(value); }
		event __clsAcatLink_B101DpCheckEventHandler __clsAcatLink_Event.B101DpCheck { add => add_B101DpCheck(value); remove => remove_B101DpCheck(value); }
		event __clsAcatLink_B101FreeChkEventHandler __clsAcatLink_Event.B101FreeChk { add => add_B101FreeChk(value); remove => remove_B101FreeChk(value); }
		event __clsAcatLink_B101PasswordEventHandler __clsAcatLink_Event.B101Password { add => add_B101Password(value); remove => remove_B101Password(value); }
		event __clsAcatLink_B101UoiCheckEventHandler __clsAcatLink_Event.B101UoiCheck { add => add_B101UoiCheck(value); remove => remove_B101UoiCheck(value); }
		event __clsAcatLink_PassPartToPOSEventHandler __clsAcatLink_Event.PassPartToPOS { add => add_PassPartToPOS(value); remove => remove_PassPartToPOS(value); }
		event __clsAcatLink_SetPrinterEventHandler __clsAcatLink_Event.SetPrinter { add => add_SetPrinter(value); remove => remove_SetPrinter(value); }
		event __clsAcatLink_ShowB101MISCEventHandler __clsAcatLink_Event.ShowB101MISC { add => add_ShowB101MISC(value); remove => remove_ShowB101MISC(value); }
		event __clsAcatLink_ShowB214EventHandler __clsAcatLink_Event.ShowB214 { add => add_ShowB214(value); remove => remove_ShowB214(value); }
		event __clsAcatLink_ShowB222EventHandler __clsAcatLink_Event.ShowB222 { add => add_ShowB222(value); remove => remove_ShowB222(value); }
		event __clsAcatLink_GetPricesEventHandler __clsAcatLink_Event.GetPrices { add => add_GetPrices(value); remove => remove_GetPrices(value); }
		event __clsAcatLink_QuitCatEventHandler __clsAcatLink_Event.QuitCat { add => add_QuitCat(value); remove => remove_QuitCat(value); }

		/// <summary>Detaches every sink that is still advised; Dispose calls it.</summary>
		private void Finalize()
		{
			lock (this)
			{
				if (m_ConnectionPoint == null) return;
				foreach (__clsAcatLink_SinkHelper helper in m_aEventSinkHelpers)
					m_ConnectionPoint.Unadvise(helper.m_dwCookie);
				if (Marshal.IsComObject(m_ConnectionPoint)) Marshal.ReleaseComObject(m_ConnectionPoint);
				m_ConnectionPoint = null;
				m_aEventSinkHelpers = null;
			}
		}
	}

	public interface _clsAcatLink
	{
		string OpCode { get; set; }
		string LastVRM { get; set; }
		string vDets { get; set; }
		string Cust1 { get; set; }
		string Cust2 { get; set; }
		void APPassVeh(ref string vehicle);
		void APPassPart(ref string part);
		void APGetPrices(ref string part, ref string prefSupp, ref string cust1, ref string cust2, ref string reply);
		void APDPCheck(ref string part, ref string qty, ref string msg);
		void APUoiCheck(ref string part, ref string qty);
		void APFreeChk(ref string branch, ref string part, ref string qty, ref int rc);
		void APPassword(ref string code, ref int rc);
		void APSetPrinter(ref int printer, ref string report, ref int option);
		void APShowB214(ref string part);
		void APQuitCat(ref string command);
	}

	[CoClass(typeof(clsAcatLinkClass))]
	public interface clsAcatLink : _clsAcatLink, __clsAcatLink_Event
	{
	}

	public class clsAcatLinkClass : clsAcatLink
	{
		private readonly PosLink.TillLink till = PosLink.TillLink.Current;
		private readonly __clsAcatLink_EventProvider events;

		public clsAcatLinkClass()
		{
			events = new __clsAcatLink_EventProvider(till);
		}

		public virtual string OpCode { get => till.OpCode; set => till.OpCode = value; }
		public virtual string LastVRM { get => till.LastVRM; set => till.LastVRM = value; }
		public virtual string vDets { get => till.vDets; set => till.vDets = value; }
		public virtual string Cust1 { get => till.Cust1; set => till.Cust1 = value; }
		public virtual string Cust2 { get => till.Cust2; set => till.Cust2 = value; }
		public virtual void APPassVeh(ref string vehicle) => till.APPassVeh(ref vehicle);
		public virtual void APPassPart(ref string part) => till.APPassPart(ref part);
		public virtual void APGetPrices(ref string part, ref string prefSupp, ref string cust1, ref string cust2, ref string reply) => till.APGetPrices(ref part, ref prefSupp, ref cust1, ref cust2, ref reply);
		public virtual void APDPCheck(ref string part, ref string qty, ref string msg) => till.APDPCheck(ref part, ref qty, ref msg);
		public virtual void APUoiCheck(ref string part, ref string qty) => till.APUoiCheck(ref part, ref qty);
		public virtual void APFreeChk(ref string branch, ref string part, ref string qty, ref int rc) => till.APFreeChk(ref branch, ref part, ref qty, ref rc);
		public virtual void APPassword(ref string code, ref int rc) => till.APPassword(ref code, ref rc);
		public virtual void APSetPrinter(ref int printer, ref string report, ref int option) => till.APSetPrinter(ref printer, ref report, ref option);
		public virtual void APShowB214(ref string part) => till.APShowB214(ref part);
		public virtual void APQuitCat(ref string command) => till.APQuitCat(ref command);
		public virtual event __clsAcatLink_PassVehicleEventHandler PassVehicle { add => events.add_PassVehicle(value); remove => events.remove_PassVehicle(value); }
		public virtual event __clsAcatLink_B101DpCheckEventHandler B101DpCheck { add => events.add_B101DpCheck(value); remove => events.remove_B101DpCheck(value); }
		public virtual event __clsAcatLink_B101FreeChkEventHandler B101FreeChk { add => events.add_B101FreeChk(value); remove => events.remove_B101FreeChk(value); }
		public virtual event __clsAcatLink_B101PasswordEventHandler B101Password { add => events.add_B101Password(value); remove => events.remove_B101Password(value); }
		public virtual event __clsAcatLink_B101UoiCheckEventHandler B101UoiCheck { add => events.add_B101UoiCheck(value); remove => events.remove_B101UoiCheck(value); }
		public virtual event __clsAcatLink_PassPartToPOSEventHandler PassPartToPOS { add => events.add_PassPartToPOS(value); remove => events.remove_PassPartToPOS(value); }
		public virtual event __clsAcatLink_SetPrinterEventHandler SetPrinter { add => events.add_SetPrinter(value); remove => events.remove_SetPrinter(value); }
		public virtual event __clsAcatLink_ShowB101MISCEventHandler ShowB101MISC { add => events.add_ShowB101MISC(value); remove => events.remove_ShowB101MISC(value); }
		public virtual event __clsAcatLink_ShowB214EventHandler ShowB214 { add => events.add_ShowB214(value); remove => events.remove_ShowB214(value); }
		public virtual event __clsAcatLink_ShowB222EventHandler ShowB222 { add => events.add_ShowB222(value); remove => events.remove_ShowB222(value); }
		public virtual event __clsAcatLink_GetPricesEventHandler GetPrices { add => events.add_GetPrices(value); remove => events.remove_GetPrices(value); }
		public virtual event __clsAcatLink_QuitCatEventHandler QuitCat { add => events.add_QuitCat(value); remove => events.remove_QuitCat(value); }
	}

	public interface _clsConnect
	{
		clsAcatLink ACatLink { get; }
	}

	[CoClass(typeof(clsConnectClass))]
	public interface clsConnect : _clsConnect
	{
	}

	public class clsConnectClass : clsConnect
	{
		private readonly clsAcatLink link = new clsAcatLinkClass();

		public virtual clsAcatLink ACatLink => link;
	}
}

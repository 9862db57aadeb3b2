namespace NProfileKitLib
{
	using System.Runtime.InteropServices;

	/// <summary>
	/// The coclass interface: it carries the Guid of INLorlavexPM, and CoClass makes
	/// `new NLorlavexPM()` create an NLorlavexPMClass, that is the COM component itself.
	/// </summary>
	[ComImport, Guid("86608142-5B93-4656-9CDA-1D8B3CD8AD32"), CoClass(typeof(NLorlavexPMClass))]
	public interface NLorlavexPM : INLorlavexPM, _INLorlavexPMEvents_Event
	{
	}

	/// <summary>
	/// The managed face of the source interface _INLorlavexPMEvents. Handlers added to its event
	/// go through _INLorlavexPMEvents_EventProvider to the component's connection point.
	/// </summary>
	[ComEventInterface(typeof(_INLorlavexPMEvents), typeof(_INLorlavexPMEvents_EventProvider)), ComVisible(false), TypeLibType(TypeLibTypeFlags.FHidden)]
	public interface _INLorlavexPMEvents_Event
	{
		event _INLorlavexPMEvents_ClientHasEventEventHandler ClientHasEvent;
	}

	/// <summary>
	/// Connects handlers of ClientHasEvent to the component by the source interface's Guid and
	/// DispId 1; the runtime creates it with the component's runtime callable wrapper.
	/// </summary>
	internal sealed class _INLorlavexPMEvents_EventProvider : _INLorlavexPMEvents_Event
	{
		private readonly object m_ConnectionPointContainer;

		public _INLorlavexPMEvents_EventProvider(object pointContainer)
		{
			m_ConnectionPointContainer = pointContainer;
		}

		public event _INLorlavexPMEvents_ClientHasEventEventHandler ClientHasEvent
		{
			add { ComEventsHelper.Combine(m_ConnectionPointContainer, typeof(_INLorlavexPMEvents).GUID, 1, value); }
			remove { ComEventsHelper.Remove(m_ConnectionPointContainer, typeof(_INLorlavexPMEvents).GUID, 1, value); }
		}
	}

	public partial class NLorlavexPMClass
	{
		public virtual extern event _INLorlavexPMEvents_ClientHasEventEventHandler ClientHasEvent;
	}
}

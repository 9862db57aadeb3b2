/*
 * Declares the managed COM interop surface for one COM object that manages speech resources,
 * training and profile properties. INLorlavexPM is the dual interface callers program against, and
 * NLorlavexPMClass is the creatable class whose extern members the runtime routes to the same COM
 * object. Strings cross as BSTRs and the enum parameters pass as their integer values. Events flow
 * the other way: the COM object calls _INLorlavexPMEvents through IDispatch, and handlers take the
 * argument-less shape of _INLorlavexPMEvents_ClientHasEventEventHandler.
 */
namespace NProfileKitLib
{
	using System;
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;

	/// <summary>
	/// With no InterfaceType attribute, a ComImport interface is treated as dual, so early-bound
	/// calls go through vtable slots taken in declaration order. Reordering, inserting or removing
	/// members here shifts every later slot even when the DispIds are left unchanged.
	/// </summary>
	[ComImport, Guid("86608142-5B93-4656-9CDA-1D8B3CD8AD32"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual)]
	public interface INLorlavexPM
	{
		/// <summary>
		/// DispIds run without gaps from 1 to 0x19, and late-bound callers dispatch by them. Each
		/// value must match the type library and the same member on NLorlavexPMClass.
		/// </summary>
		[DispId(1), MethodImpl(MethodImplOptions.InternalCall)]
		void DeleteResource([In] LorlavexSpeechResource eLorlavexSpeechResource, [In, MarshalAs(UnmanagedType.BStr)] string bszName = "", [In] int nOptions = 0);
		/// <summary>
		/// Only the resource kind and bszFileName are required. Omitted name, description and
		/// options are filled in from the defaults below at the call site.
		/// </summary>
		[DispId(2), MethodImpl(MethodImplOptions.InternalCall)]
		void ExportResource([In] LorlavexSpeechResource eLorlavexSpeechResource, [In, MarshalAs(UnmanagedType.BStr)] string bszFileName, [In, MarshalAs(UnmanagedType.BStr)] string bszName = "", [In, MarshalAs(UnmanagedType.BStr)] string bszDescription = "", [In] int nOptions = 0);
		/// <summary>
		/// The property is passed as its enum's integer value, and the native result comes back as
		/// a 32-bit int.
		/// </summary>
		[DispId(3), MethodImpl(MethodImplOptions.InternalCall)]
		int GetNumberProperty([In] LorlavexNumberProperty eLorlavexNumberProperty);
		/// <summary>
		/// Both indices default to 0. Callers that use only the resource kind therefore send zeros
		/// for the two index arguments.
		/// </summary>
		[DispId(4), MethodImpl(MethodImplOptions.InternalCall)]
		int GetResourceCount([In] LorlavexSpeechResource eLorlavexSpeechResource, [In] int nIndex1 = 0, [In] int nIndex2 = 0);
		/// <summary>
		/// Reads the same property enum as GetResourceNumberProperty but returns an unsigned 64-bit
		/// value. This serves properties whose values do not fit the 32-bit int that DispId 6
		/// returns.
		/// </summary>
		[DispId(5), MethodImpl(MethodImplOptions.InternalCall)]
		ulong GetResourceLargeNumberProperty([In] LorlavexResourceNumberProperty eLorlavexResourceNumberProperty, [In] int nIndex1, [In] int nIndex2 = 0, [In] int nIndex3 = 0);
		[DispId(6), MethodImpl(MethodImplOptions.InternalCall)]
		int GetResourceNumberProperty([In] LorlavexResourceNumberProperty eLorlavexResourceNumberProperty, [In] int nIndex1, [In] int nIndex2 = 0, [In] int nIndex3 = 0);
		/// <summary>
		/// The returned BSTR is copied into a managed string, and the interop marshaler then
		/// releases the native BSTR.
		/// </summary>
		[DispId(7), MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.BStr)]
		string GetResourceStringProperty([In] LorlavexResourceStringProperty eLorlavexResourceStringProperty, [In] int nIndex1, [In] int nIndex2 = 0, [In] int nIndex3 = 0);
		/// <summary>
		/// All three inputs are required and none has a default. dwDeviceID is passed as a plain
		/// 32-bit int.
		/// </summary>
		[DispId(8), MethodImpl(MethodImplOptions.InternalCall)]
		int GetSweetSpot([In] int dwDeviceID, [In] LorlavexEngineAPI eLorlavexEngineAPI, [In] LorlavexAcousticEnvironment eLorlavexAcousticEnvironment);
		[DispId(9), MethodImpl(MethodImplOptions.InternalCall)]
		void ImportResource([In] LorlavexSpeechResource eLorlavexSpeechResource, [In, MarshalAs(UnmanagedType.BStr)] string bszFileName, [In, MarshalAs(UnmanagedType.BStr)] string bszName = "", [In, MarshalAs(UnmanagedType.BStr)] string bszDescription = "", [In] int nOptions = 0);
		/// <summary>
		/// eConstant is an untyped int, so a constant from whichever enumeration
		/// eLorlavexEnumeration names can be passed. The bool result is marshaled as a COM
		/// VARIANT_BOOL.
		/// </summary>
		[DispId(10), MethodImpl(MethodImplOptions.InternalCall)]
		bool IsSupported([In] LorlavexEnumeration eLorlavexEnumeration, [In] int eConstant);
		[DispId(11), MethodImpl(MethodImplOptions.InternalCall)]
		void PauseTraining();
		/// <summary>
		/// Takes a LorlavexCallback value. UnregisterCallback at DispId 0x18 takes the same enum.
		/// </summary>
		[DispId(12), MethodImpl(MethodImplOptions.InternalCall)]
		void RegisterCallback([In] LorlavexCallback eLorlavexCallback);
		/// <summary>
		/// The resource is identified by kind plus a numeric ID. The name string is an optional
		/// extra argument.
		/// </summary>
		[DispId(13), MethodImpl(MethodImplOptions.InternalCall)]
		void RemoveResource([In] LorlavexSpeechResource eLorlavexSpeechResource, [In] int nResourceID, [In, MarshalAs(UnmanagedType.BStr)] string bszResource = "");
		[DispId(14), MethodImpl(MethodImplOptions.InternalCall)]
		void ResumeTraining();
		/// <summary>
		/// Unlike RemoveResource, this takes no name string and returns an int from the COM object.
		/// </summary>
		[DispId(15), MethodImpl(MethodImplOptions.InternalCall)]
		int RetainResource([In] LorlavexSpeechResource eLorlavexSpeechResource, [In] int nResourceID);
		/// <summary>
		/// An object parameter marked UnmanagedType.Struct is marshaled as a VARIANT. The COM side
		/// therefore receives vCallback with its runtime type tag, and wParam and lParam default to
		/// 0.
		/// </summary>
		[DispId(0x10), MethodImpl(MethodImplOptions.InternalCall)]
		void SetCallbackFunction([In, MarshalAs(UnmanagedType.Struct)] object vCallback, [In] int wParam = 0, [In] int lParam = 0);
		/// <summary>
		/// This is the setter paired with GetNumberProperty at DispId 3 and uses the same property
		/// enum.
		/// </summary>
		[DispId(0x11), MethodImpl(MethodImplOptions.InternalCall)]
		void SetNumberProperty([In] LorlavexNumberProperty eLorlavexNumberProperty, [In] int nVal);
		/// <summary>
		/// All three values are BSTRs and none is optional.
		/// </summary>
		[DispId(0x12), MethodImpl(MethodImplOptions.InternalCall)]
		void SetProfileProperty([In, MarshalAs(UnmanagedType.BStr)] string bszProfile, [In, MarshalAs(UnmanagedType.BStr)] string bszProperty, [In, MarshalAs(UnmanagedType.BStr)] string bszVal);
		[DispId(0x13), MethodImpl(MethodImplOptions.InternalCall)]
		void SetStringProperty([In] LorlavexStringProperty eLorlavexStringProperty, [In, MarshalAs(UnmanagedType.BStr)] string bszVal);
		/// <summary>
		/// Decimal 20 is 0x14, so the DispId sequence stays unbroken between 0x13 and 0x15.
		/// </summary>
		[DispId(20), MethodImpl(MethodImplOptions.InternalCall)]
		void SetTrainingProperty([In] LorlavexTrainingProperty eLorlavexTrainingProperty, [In, MarshalAs(UnmanagedType.BStr)] string bszVal);
		/// <summary>
		/// The window handle passes as a 32-bit int under the stdole.OLE_HANDLE alias, and it
		/// defaults to 0 when omitted.
		/// </summary>
		[DispId(0x15), MethodImpl(MethodImplOptions.InternalCall)]
		void ShowDialog([In] LorlavexDialog eLorlavexDialog, [In, ComAliasName("stdole.OLE_HANDLE")] int hWndOwner = 0, [In, MarshalAs(UnmanagedType.BStr)] string bszTitle = "", [In, MarshalAs(UnmanagedType.BStr)] string bszOptions = "");
		/// <summary>
		/// vRecording is Optional with no default value. When it is left out, C# passes
		/// Type.Missing, which COM interop marshals as a VARIANT meaning "parameter not found"
		/// rather than as an empty value.
		/// </summary>
		[DispId(0x16), MethodImpl(MethodImplOptions.InternalCall)]
		void StartTraining([In, Optional, MarshalAs(UnmanagedType.Struct)] object vRecording, [In] int nRecordingSize = 0, [In] LorlavexRecordingObject eLorlavexRecordingObject = LorlavexRecordingObject.CROMultiMedia, [In] LorlavexAudioFormat eLorlavexAudioFormat = LorlavexAudioFormat.CAFDefault, [In] bool fShowUI = true);
		/// <summary>
		/// fSaveTraining has no default, so each call must state whether to save.
		/// </summary>
		[DispId(0x17), MethodImpl(MethodImplOptions.InternalCall)]
		void StopTraining([In] bool fSaveTraining);
		[DispId(0x18), MethodImpl(MethodImplOptions.InternalCall)]
		void UnregisterCallback([In] LorlavexCallback eLorlavexCallback);
		/// <summary>
		/// The interface pointer that comes back is wrapped by the runtime in a callable wrapper
		/// typed as NLorlavexPM.
		/// </summary>
		[DispId(0x19), MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.Interface)]
		NLorlavexPM GetLorlavexPM();
	}

	[ComImport, ComSourceInterfaces("NProfileKitLib._INLorlavexPMEvents\0\0"), ClassInterface(ClassInterfaceType.None), Guid("39CC84E7-BBAF-49A8-AA44-03041607FD2B"), TypeLibType(TypeLibTypeFlags.FCanCreate)]
	public partial class NLorlavexPMClass : INLorlavexPM, NLorlavexPM, _INLorlavexPMEvents_Event
	{
		/// <summary>
		/// Because this class is ComImport, creating it creates the COM object with the class Guid,
		/// and each extern member forwards to that object. The signatures, marshaling attributes
		/// and DispIds here must mirror INLorlavexPM one for one.
		/// </summary>
		[DispId(1), MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void DeleteResource([In] LorlavexSpeechResource eLorlavexSpeechResource, [In, MarshalAs(UnmanagedType.BStr)] string bszName = "", [In] int nOptions = 0);
		/// <summary>
		/// ExportResource and ImportResource at DispId 9 share the same parameter list and
		/// defaults.
		/// </summary>
		[DispId(2), MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void ExportResource([In] LorlavexSpeechResource eLorlavexSpeechResource, [In, MarshalAs(UnmanagedType.BStr)] string bszFileName, [In, MarshalAs(UnmanagedType.BStr)] string bszName = "", [In, MarshalAs(UnmanagedType.BStr)] string bszDescription = "", [In] int nOptions = 0);
		[DispId(3), MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern int GetNumberProperty([In] LorlavexNumberProperty eLorlavexNumberProperty);
		[DispId(4), MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern int GetResourceCount([In] LorlavexSpeechResource eLorlavexSpeechResource, [In] int nIndex1 = 0, [In] int nIndex2 = 0);
		[DispId(5), MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern ulong GetResourceLargeNumberProperty([In] LorlavexResourceNumberProperty eLorlavexResourceNumberProperty, [In] int nIndex1, [In] int nIndex2 = 0, [In] int nIndex3 = 0);
		[DispId(6), MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern int GetResourceNumberProperty([In] LorlavexResourceNumberProperty eLorlavexResourceNumberProperty, [In] int nIndex1, [In] int nIndex2 = 0, [In] int nIndex3 = 0);
		[DispId(7), MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string GetResourceStringProperty([In] LorlavexResourceStringProperty eLorlavexResourceStringProperty, [In] int nIndex1, [In] int nIndex2 = 0, [In] int nIndex3 = 0);
		[DispId(8), MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern int GetSweetSpot([In] int dwDeviceID, [In] LorlavexEngineAPI eLorlavexEngineAPI, [In] LorlavexAcousticEnvironment eLorlavexAcousticEnvironment);
		[DispId(9), MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void ImportResource([In] LorlavexSpeechResource eLorlavexSpeechResource, [In, MarshalAs(UnmanagedType.BStr)] string bszFileName, [In, MarshalAs(UnmanagedType.BStr)] string bszName = "", [In, MarshalAs(UnmanagedType.BStr)] string bszDescription = "", [In] int nOptions = 0);
		[DispId(10), MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsSupported([In] LorlavexEnumeration eLorlavexEnumeration, [In] int eConstant);
		[DispId(11), MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void PauseTraining();
		[DispId(12), MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void RegisterCallback([In] LorlavexCallback eLorlavexCallback);
		[DispId(13), MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void RemoveResource([In] LorlavexSpeechResource eLorlavexSpeechResource, [In] int nResourceID, [In, MarshalAs(UnmanagedType.BStr)] string bszResource = "");
		[DispId(14), MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void ResumeTraining();
		[DispId(15), MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern int RetainResource([In] LorlavexSpeechResource eLorlavexSpeechResource, [In] int nResourceID);
		/// <summary>
		/// The signature must match DispId 0x10 on INLorlavexPM exactly, so that vCallback is
		/// marshaled as a VARIANT on both paths.
		/// </summary>
		[DispId(0x10), MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetCallbackFunction([In, MarshalAs(UnmanagedType.Struct)] object vCallback, [In] int wParam = 0, [In] int lParam = 0);
		[DispId(0x11), MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetNumberProperty([In] LorlavexNumberProperty eLorlavexNumberProperty, [In] int nVal);
		[DispId(0x12), MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetProfileProperty([In, MarshalAs(UnmanagedType.BStr)] string bszProfile, [In, MarshalAs(UnmanagedType.BStr)] string bszProperty, [In, MarshalAs(UnmanagedType.BStr)] string bszVal);
		[DispId(0x13), MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetStringProperty([In] LorlavexStringProperty eLorlavexStringProperty, [In, MarshalAs(UnmanagedType.BStr)] string bszVal);
		[DispId(20), MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetTrainingProperty([In] LorlavexTrainingProperty eLorlavexTrainingProperty, [In, MarshalAs(UnmanagedType.BStr)] string bszVal);
		/// <summary>
		/// These defaults copy those on INLorlavexPM.ShowDialog. The compiler takes default values
		/// from whichever type the call is made through.
		/// </summary>
		[DispId(0x15), MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void ShowDialog([In] LorlavexDialog eLorlavexDialog, [In, ComAliasName("stdole.OLE_HANDLE")] int hWndOwner = 0, [In, MarshalAs(UnmanagedType.BStr)] string bszTitle = "", [In, MarshalAs(UnmanagedType.BStr)] string bszOptions = "");
		/// <summary>
		/// Keep these defaults identical to INLorlavexPM.StartTraining. Otherwise the same call made
		/// through the class and through the interface would send different arguments.
		/// </summary>
		[DispId(0x16), MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void StartTraining([In, Optional, MarshalAs(UnmanagedType.Struct)] object vRecording, [In] int nRecordingSize = 0, [In] LorlavexRecordingObject eLorlavexRecordingObject = LorlavexRecordingObject.CROMultiMedia, [In] LorlavexAudioFormat eLorlavexAudioFormat = LorlavexAudioFormat.CAFDefault, [In] bool fShowUI = true);
		/// <summary>
		/// The runtime routes this extern to the COM object's StopTraining. fSaveTraining is
		/// required here as well.
		/// </summary>
		[DispId(0x17), MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void StopTraining([In] bool fSaveTraining);
		/// <summary>
		/// DispId 0x18 pairs with RegisterCallback at DispId 12.
		/// </summary>
		[DispId(0x18), MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void UnregisterCallback([In] LorlavexCallback eLorlavexCallback);
		/// <summary>
		/// This returns an interface wrapper, not a new NLorlavexPMClass instance, so it is not an
		/// NLorlavexPMClass object.
		/// </summary>
		[DispId(0x19), MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern NLorlavexPM GetLorlavexPM();
	}

	/// <summary>
	/// This is a pure dispinterface, so the COM object raises events through IDispatch.Invoke by
	/// DispId alone. Here member order does not matter, but DispId 1 must stay matched to
	/// ClientHasEvent.
	/// </summary>
	[ComImport, Guid("7C7469CC-0886-4A17-ACEB-32E69085A406"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FDispatchable)]
	public interface _INLorlavexPMEvents
	{
		/// <summary>
		/// The event carries no arguments. A handler learns only that the event fired and must
		/// query the object for any details.
		/// </summary>
		[DispId(1), MethodImpl(MethodImplOptions.InternalCall)]
		void ClientHasEvent();
	}

	/// <summary>
	/// ComVisible(false) keeps the delegate out of any exported type library. Its void,
	/// parameterless shape matches ClientHasEvent, so a method of this type can be used as a
	/// handler for that event.
	/// </summary>
	[ComVisible(false)]
	public delegate void _INLorlavexPMEvents_ClientHasEventEventHandler();
}

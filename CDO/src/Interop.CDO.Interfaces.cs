/*
 * Declares COM interfaces that the .NET runtime binds to an unmanaged COM object. Each interface
 * carries its IID in a Guid attribute, and every member is marked InternalCall, so calls run
 * through COM interop and no managed bodies exist. IBodyParts and IMessages are collections: each
 * has a Count, an indexer at DispId 0 and an enumerator at DispId -4, so foreach works over them.
 * IMessage, IConfiguration, IDataSource and IDropDirectory expose operations on the object. Four
 * single-method interfaces and four delegates share one callback shape that takes a Message and an
 * in/out CdoEventStatus.
 */
using System;
using System.Collections;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using ADODB;

namespace CDO {
	/// <summary>
	/// No InterfaceType attribute overrides the dual default, so the runtime maps members to vtable
	/// slots in declaration order, after the IDispatch methods. Reordering, inserting or removing
	/// members in any interface here breaks early-bound calls, even when the DispIds still match.
	/// </summary>
	[ComImport]
	[Guid("CD000023-8B95-11D1-82DB-00C04FB1625D")]
	[TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual)]
	public interface IBodyParts : IEnumerable {
		[DispId(1)]
		int Count
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1)]
			get;
		}

		/// <summary>
		/// DispId 0 makes this the default member, so late-bound callers reach it as collection(i).
		/// Whether indexing starts at 0 or 1 is decided by the COM object, not by this declaration.
		/// </summary>
		[DispId(0)]
		IBodyPart this[[In] int Index]
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(0)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		/// <summary>
		/// DispId -4 is the standard enumerator id. The custom marshaler wraps the returned
		/// IEnumVARIANT as an IEnumerator, and `new` replaces IEnumerable.GetEnumerator, so foreach
		/// goes through this COM call. FRestricted hides the member from scripting clients.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[TypeLibFunc(TypeLibFuncFlags.FRestricted)]
		[DispId(-4)]
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		new IEnumerator GetEnumerator();

		/// <summary>
		/// The argument is marshaled as a VARIANT, so any value the COM object accepts can be
		/// passed. A null reference arrives as an empty VARIANT.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(2)]
		void Delete([In][MarshalAs(UnmanagedType.Struct)] object varBP);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(3)]
		void DeleteAll();

		/// <summary>
		/// If the caller omits Index, the value -1 is sent. How -1 is interpreted is up to the COM
		/// object.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(4)]
		[return: MarshalAs(UnmanagedType.Interface)]
		IBodyPart Add([In] int Index = -1);
	}

	[ComImport]
	[Guid("CD000022-8B95-11D1-82DB-00C04FB1625D")]
	[DefaultMember("Fields")]
	[TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual)]
	public interface IConfiguration {
		/// <summary>
		/// URL is [Optional] with no default, so a C# caller that leaves it out passes null, which
		/// marshals as a null BSTR.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(50)]
		void Load([In] CdoConfigSource LoadFrom, [In][Optional][MarshalAs(UnmanagedType.BStr)] string URL);

		/// <summary>
		/// The result arrives as an IDispatch-backed object, and the caller casts it to the
		/// interface it asked for by name. If the object does not implement that interface, the
		/// cast fails.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(160)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		object GetInterface([In][MarshalAs(UnmanagedType.BStr)] string Interface);
	}

	[ComImport]
	[Guid("CD000029-8B95-11D1-82DB-00C04FB1625D")]
	[TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual)]
	public interface IDataSource {
		/// <summary>
		/// Source is marshaled as a raw IUnknown pointer, and InterfaceName tells the COM object
		/// which interface to use on it. OpenObject takes the same pair.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(251)]
		void SaveToObject([In][MarshalAs(UnmanagedType.IUnknown)] object Source, [In][MarshalAs(UnmanagedType.BStr)] string InterfaceName);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(252)]
		void OpenObject([In][MarshalAs(UnmanagedType.IUnknown)] object Source, [In][MarshalAs(UnmanagedType.BStr)] string InterfaceName);

		/// <summary>
		/// None of these enum parameters has a DefaultParameterValue, so omitting one sends that
		/// enum's zero value. Open below differs on CreateOptions.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(253)]
		void SaveTo([In][MarshalAs(UnmanagedType.BStr)] string SourceURL, [In][Optional][IDispatchConstant][MarshalAs(UnmanagedType.IDispatch)] object ActiveConnection, [In][Optional] ConnectModeEnum Mode, [In][Optional] RecordCreateOptionsEnum CreateOptions, [In][Optional] RecordOpenOptionsEnum Options, [In][Optional][MarshalAs(UnmanagedType.BStr)] string UserName, [In][Optional][MarshalAs(UnmanagedType.BStr)] string Password);

		/// <summary>
		/// Unlike SaveTo and SaveToContainer, omitting CreateOptions here sends adFailIfNotExists
		/// rather than the enum's zero value.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(254)]
		void Open([In][MarshalAs(UnmanagedType.BStr)] string SourceURL, [In][Optional][IDispatchConstant][MarshalAs(UnmanagedType.IDispatch)] object ActiveConnection, [In][Optional] ConnectModeEnum Mode, [In][Optional][DefaultParameterValue(RecordCreateOptionsEnum.adFailIfNotExists)] RecordCreateOptionsEnum CreateOptions, [In][Optional] RecordOpenOptionsEnum Options, [In][Optional][MarshalAs(UnmanagedType.BStr)] string UserName, [In][Optional][MarshalAs(UnmanagedType.BStr)] string Password);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(255)]
		void Save();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(256)]
		void SaveToContainer([In][MarshalAs(UnmanagedType.BStr)] string ContainerURL, [In][Optional][IDispatchConstant][MarshalAs(UnmanagedType.IDispatch)] object ActiveConnection, [In][Optional] ConnectModeEnum Mode, [In][Optional] RecordCreateOptionsEnum CreateOptions, [In][Optional] RecordOpenOptionsEnum Options, [In][Optional][MarshalAs(UnmanagedType.BStr)] string UserName, [In][Optional][MarshalAs(UnmanagedType.BStr)] string Password);
	}

	[ComImport]
	[TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual)]
	[Guid("CD000024-8B95-11D1-82DB-00C04FB1625D")]
	public interface IDropDirectory {
		/// <summary>
		/// DirName is optional, so omitting it sends a null BSTR and the COM object chooses the
		/// directory.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(200)]
		[return: MarshalAs(UnmanagedType.Interface)]
		IMessages GetMessages([In][Optional][MarshalAs(UnmanagedType.BStr)] string DirName);
	}

	[ComImport]
	[TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual)]
	[Guid("CD000020-8B95-11D1-82DB-00C04FB1625D")]
	public interface IMessage {
		/// <summary>
		/// Marked SpecialName with a let_ name and declared as a plain method, so C# callers call
		/// let_Configuration(x) directly. The Configuration is passed as a COM interface pointer.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[DispId(127)]
		void let_Configuration([In][MarshalAs(UnmanagedType.Interface)] Configuration pConfiguration);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(150)]
		[return: MarshalAs(UnmanagedType.Interface)]
		IBodyPart AddRelatedBodyPart([In][MarshalAs(UnmanagedType.BStr)] string URL, [In][MarshalAs(UnmanagedType.BStr)] string Reference, [In] CdoReferenceType ReferenceType, [In][Optional][MarshalAs(UnmanagedType.BStr)] string UserName, [In][Optional][MarshalAs(UnmanagedType.BStr)] string Password);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(151)]
		[return: MarshalAs(UnmanagedType.Interface)]
		IBodyPart AddAttachment([In][MarshalAs(UnmanagedType.BStr)] string URL, [In][Optional][MarshalAs(UnmanagedType.BStr)] string UserName, [In][Optional][MarshalAs(UnmanagedType.BStr)] string Password);

		/// <summary>
		/// Flags defaults to cdoSuppressNone when omitted. UserName and Password follow the
		/// null-BSTR rule.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(152)]
		void CreateMHTMLBody([In][MarshalAs(UnmanagedType.BStr)] string URL, [In][Optional][DefaultParameterValue(CdoMHTMLFlags.cdoSuppressNone)] CdoMHTMLFlags Flags, [In][Optional][MarshalAs(UnmanagedType.BStr)] string UserName, [In][Optional][MarshalAs(UnmanagedType.BStr)] string Password);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(153)]
		[return: MarshalAs(UnmanagedType.Interface)]
		Message Forward();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(154)]
		void Post();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(155)]
		[return: MarshalAs(UnmanagedType.Interface)]
		Message PostReply();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(156)]
		[return: MarshalAs(UnmanagedType.Interface)]
		Message Reply();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(157)]
		[return: MarshalAs(UnmanagedType.Interface)]
		Message ReplyAll();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(158)]
		void Send();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(159)]
		[return: MarshalAs(UnmanagedType.Interface)]
		ADODB.Stream GetStream();

		/// <summary>
		/// IConfiguration also uses DispId 160 for GetInterface. Each dispatch id is resolved only
		/// on its own interface, so the two do not collide.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(160)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		object GetInterface([In][MarshalAs(UnmanagedType.BStr)] string Interface);
	}

	[ComImport]
	[Guid("CD000025-8B95-11D1-82DB-00C04FB1625D")]
	[TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual)]
	public interface IMessages : IEnumerable {
		/// <summary>
		/// Same default-member pattern as IBodyParts, but it returns Message and the index has no
		/// [In] attribute.
		/// </summary>
		[DispId(0)]
		Message this[int Index]
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(0)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		[DispId(1)]
		int Count
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1)]
			get;
		}

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(2)]
		void Delete([In] int Index);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(3)]
		void DeleteAll();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[TypeLibFunc(TypeLibFuncFlags.FRestricted)]
		[DispId(-4)]
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		new IEnumerator GetEnumerator();

		/// <summary>
		/// This is a method marked SpecialName that takes a VARIANT argument, not a property or
		/// indexer. C# code calls get_FileName(value) directly and receives the string as a BSTR.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[DispId(5)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string get_FileName([MarshalAs(UnmanagedType.Struct)] object var);
	}

	[ComImport]
	[Guid("CD000027-8B95-11D1-82DB-00C04FB1625D")]
	[TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual)]
	public interface INNTPOnPost {
		/// <summary>
		/// EventStatus is marshaled in both directions, so a value the implementation writes is
		/// copied back to the COM caller after the call returns.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(256)]
		void OnPost([In][MarshalAs(UnmanagedType.Interface)] Message Msg, [In][Out] ref CdoEventStatus EventStatus);
	}

	[ComImport]
	[Guid("CD000033-8B95-11D1-82DB-00C04FB1625D")]
	[TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual)]
	public interface INNTPOnPostEarly {
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(256)]
		void OnPostEarly([In][MarshalAs(UnmanagedType.Interface)] Message Msg, [In][Out] ref CdoEventStatus EventStatus);
	}


	/// <summary>
	/// The signature matches OnPostEarly exactly, ref CdoEventStatus included, so a method bound to
	/// this delegate can serve as that callback. ComVisible(false) keeps the delegate type out of
	/// COM exposure.
	/// </summary>
	[ComVisible(false)]
	public delegate void INNTPOnPostEarly_OnPostEarlyEventHandler([In][MarshalAs(UnmanagedType.Interface)] Message Msg, [In][Out] ref CdoEventStatus EventStatus);

	[ComImport]
	[Guid("CD000028-8B95-11D1-82DB-00C04FB1625D")]
	[TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual)]
	public interface INNTPOnPostFinal {
		/// <summary>
		/// Same shape and DispId 256 as OnPost and OnPostEarly. Only the IID in the Guid attribute
		/// tells the three interfaces apart.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(256)]
		void OnPostFinal([In][MarshalAs(UnmanagedType.Interface)] Message Msg, [In][Out] ref CdoEventStatus EventStatus);
	}

	/// <summary>
	/// Mirrors OnPostFinal. Any change to that signature must be repeated here.
	/// </summary>
	[ComVisible(false)]
	public delegate void INNTPOnPostFinal_OnPostFinalEventHandler([In][MarshalAs(UnmanagedType.Interface)] Message Msg, [In][Out] ref CdoEventStatus EventStatus);

	/// <summary>
	/// Mirrors OnPost in INNTPOnPost, including the by-reference status argument.
	/// </summary>
	[ComVisible(false)]
	public delegate void INNTPOnPost_OnPostEventHandler([In][MarshalAs(UnmanagedType.Interface)] Message Msg, [In][Out] ref CdoEventStatus EventStatus);

	[ComImport]
	[TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual)]
	[Guid("CD000026-8B95-11D1-82DB-00C04FB1625D")]
	public interface ISMTPOnArrival {
		/// <summary>
		/// The in/out EventStatus rule from INNTPOnPost holds here as well.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(256)]
		void OnArrival([In][MarshalAs(UnmanagedType.Interface)] Message Msg, [In][Out] ref CdoEventStatus EventStatus);
	}

	/// <summary>
	/// Mirrors OnArrival, and like the other delegates it is hidden from COM by ComVisible(false).
	/// </summary>
	[ComVisible(false)]
	public delegate void ISMTPOnArrival_OnArrivalEventHandler([In][MarshalAs(UnmanagedType.Interface)] Message Msg, [In][Out] ref CdoEventStatus EventStatus);
}

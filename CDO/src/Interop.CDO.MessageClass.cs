/*
 * Declares a managed wrapper for a COM message class, plus three enums that give named values for
 * a message's importance, priority and sensitivity. Constructing a MessageClass has COM create the
 * class registered under the GUID below. Every member is an extern InternalCall with no managed
 * body, so the runtime forwards each call to that COM object and marshals arguments as their
 * MarshalAs attributes say. The Message, IDataSource and IBodyPart members all act on that one
 * underlying COM object.
 */
namespace CDO
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    
    
    /// <summary>
    /// ComImport makes the runtime create and forward to the COM object rather than run managed
    /// code, which is why every member below must be extern. ClassInterfaceType.None means no class
    /// interface is generated, so callers work through the listed interfaces. FCanCreate records in
    /// the type library that instances may be created.
    /// </summary>
    [GuidAttribute("CD000001-8B95-11D1-82DB-00C04FB1625D")]
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    [ComImportAttribute()]
    [TypeLibTypeAttribute(TypeLibTypeFlags.FCanCreate)]
    public class MessageClass : IMessage, Message, IDataSource, IBodyPart
    {
        /// <summary>
        /// SpecialName marks this as an accessor, not an ordinary method; it is kept under its
        /// "let_" name. The Configuration argument is passed as a COM interface pointer.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName]
        [DispIdAttribute(127)]
        public virtual extern void let_Configuration([In()] [MarshalAs(UnmanagedType.Interface)] Configuration pConfiguration);
        
        /// <summary>
        /// The DispId lets late-bound callers reach this member by number. The result is an
        /// IBodyPart reference into the same message. UserName and Password are optional BSTRs; C#
        /// callers who omit them pass a null string.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispIdAttribute(150)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IBodyPart AddRelatedBodyPart([In()] [MarshalAs(UnmanagedType.BStr)] string URL, [In()] [MarshalAs(UnmanagedType.BStr)] string Reference, [In()] CdoReferenceType ReferenceType, [In()] [Optional()] [MarshalAs(UnmanagedType.BStr)] string UserName, [In()] [Optional()] [MarshalAs(UnmanagedType.BStr)] string Password);
        
        /// <summary>
        /// Returns the IBodyPart reference handed back by the COM object for the attachment built
        /// from URL. The optional credentials are marshaled the same way as in AddRelatedBodyPart.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispIdAttribute(151)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IBodyPart AddAttachment([In()] [MarshalAs(UnmanagedType.BStr)] string URL, [In()] [Optional()] [MarshalAs(UnmanagedType.BStr)] string UserName, [In()] [Optional()] [MarshalAs(UnmanagedType.BStr)] string Password);
        
        /// <summary>
        /// Flags has an explicit default of cdoSuppressNone, so omitting it in C# passes that
        /// value. The credential strings default to null.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispIdAttribute(152)]
        public virtual extern void CreateMHTMLBody([In()] [MarshalAs(UnmanagedType.BStr)] string URL, [In()] [Optional()] [DefaultParameterValue(CdoMHTMLFlags.cdoSuppressNone)] CdoMHTMLFlags Flags, [In()] [Optional()] [MarshalAs(UnmanagedType.BStr)] string UserName, [In()] [Optional()] [MarshalAs(UnmanagedType.BStr)] string Password);
        
        /// <summary>
        /// Returns a Message interface reference produced by the COM object, not this wrapper, so a
        /// caller holds a separate reference.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispIdAttribute(153)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Message Forward();
        
        /// <summary>
        /// Takes no arguments and returns nothing; the COM object reports any failure as an
        /// exception.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispIdAttribute(154)]
        public virtual extern void Post();
        
        /// <summary>
        /// Like Forward, returns a Message reference from the COM object, distinct from this
        /// instance.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispIdAttribute(155)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Message PostReply();
        
        /// <summary>
        /// Returns a Message reference from the COM object.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispIdAttribute(156)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Message Reply();
        
        /// <summary>
        /// Returns a Message reference from the COM object.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispIdAttribute(157)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Message ReplyAll();
        
        /// <summary>
        /// Returns nothing; any COM failure reaches the caller as an exception.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispIdAttribute(158)]
        public virtual extern void Send();
        
        /// <summary>
        /// This public GetStream serves the message interfaces. IBodyPart callers reach the
        /// separate explicit GetStream further down.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispIdAttribute(159)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ADODB.Stream GetStream();
        
        /// <summary>
        /// The result is marshaled as IDispatch and typed object, so callers must cast it to the
        /// interface they named.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [DispIdAttribute(160)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object GetInterface([In()] [MarshalAs(UnmanagedType.BStr)] string Interface);
        
        /// <summary>
        /// Carries no DispId. Source is passed as an IUnknown pointer, so any COM object can be
        /// supplied, and InterfaceName is passed as a BSTR.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SaveToObject([In()] [MarshalAs(UnmanagedType.IUnknown)] object Source, [In()] [MarshalAs(UnmanagedType.BStr)] string InterfaceName);
        
        /// <summary>
        /// Takes the same argument shapes as SaveToObject: an IUnknown source and an interface
        /// name.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void OpenObject([In()] [MarshalAs(UnmanagedType.IUnknown)] object Source, [In()] [MarshalAs(UnmanagedType.BStr)] string InterfaceName);
        
        /// <summary>
        /// ActiveConnection uses IDispatchConstant, so leaving it out passes a null IDispatch.
        /// Unlike Open, CreateOptions has no DefaultParameterValue, so omitting it passes the
        /// enum's zero value.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SaveTo([In()] [MarshalAs(UnmanagedType.BStr)] string SourceURL, [In()] [Optional()] [MarshalAs(UnmanagedType.IDispatch)] [IDispatchConstant()] object ActiveConnection, [In()] [Optional()] ADODB.ConnectModeEnum Mode, [In()] [Optional()] ADODB.RecordCreateOptionsEnum CreateOptions, [In()] [Optional()] ADODB.RecordOpenOptionsEnum Options, [In()] [Optional()] [MarshalAs(UnmanagedType.BStr)] string UserName, [In()] [Optional()] [MarshalAs(UnmanagedType.BStr)] string Password);
        
        /// <summary>
        /// CreateOptions defaults to adFailIfNotExists here, unlike SaveTo and SaveToContainer.
        /// Dropping that default would change what an omitted argument sends.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Open([In()] [MarshalAs(UnmanagedType.BStr)] string SourceURL, [In()] [Optional()] [MarshalAs(UnmanagedType.IDispatch)] [IDispatchConstant()] object ActiveConnection, [In()] [Optional()] ADODB.ConnectModeEnum Mode, [In()] [Optional()] [DefaultParameterValue(ADODB.RecordCreateOptionsEnum.adFailIfNotExists)] ADODB.RecordCreateOptionsEnum CreateOptions, [In()] [Optional()] ADODB.RecordOpenOptionsEnum Options, [In()] [Optional()] [MarshalAs(UnmanagedType.BStr)] string UserName, [In()] [Optional()] [MarshalAs(UnmanagedType.BStr)] string Password);
        
        /// <summary>
        /// Has no parameters and acts on whatever source the COM object currently holds.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Save();
        
        /// <summary>
        /// Has the same optional-argument marshaling as SaveTo, including the zero default for
        /// CreateOptions.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SaveToContainer([In()] [MarshalAs(UnmanagedType.BStr)] string ContainerURL, [In()] [Optional()] [MarshalAs(UnmanagedType.IDispatch)] [IDispatchConstant()] object ActiveConnection, [In()] [Optional()] ADODB.ConnectModeEnum Mode, [In()] [Optional()] ADODB.RecordCreateOptionsEnum CreateOptions, [In()] [Optional()] ADODB.RecordOpenOptionsEnum Options, [In()] [Optional()] [MarshalAs(UnmanagedType.BStr)] string UserName, [In()] [Optional()] [MarshalAs(UnmanagedType.BStr)] string Password);
        
        /// <summary>
        /// This is an explicit IBodyPart implementation, so Fields is reachable only through a
        /// reference typed as IBodyPart.
        /// </summary>
        extern ADODB.Fields IBodyPart.Fields
        {
            // The getter's result comes back as an interface pointer wrapped as ADODB.Fields.
            [return: MarshalAs(UnmanagedType.Interface)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// This is also explicit, visible only through IBodyPart. It returns the IDataSource view
        /// of the same COM object.
        /// </summary>
        extern IDataSource IBodyPart.DataSource
        {
            // The getter's result is marshaled as an interface pointer.
            [return: MarshalAs(UnmanagedType.Interface)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// Omitting Index passes -1, because the C# default is written into the signature.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IBodyPart AddBodyPart([In()] int Index = -1);
        
        /// <summary>
        /// FileName is passed as a BSTR; the method returns nothing and surfaces COM failures as
        /// exceptions.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SaveToFile([In()] [MarshalAs(UnmanagedType.BStr)] string FileName);
        
        /// <summary>
        /// Returns an ADODB.Stream interface reference from the COM object.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ADODB.Stream GetEncodedContentStream();
        
        /// <summary>
        /// Returns an ADODB.Stream interface reference from the COM object, in the same shape as
        /// GetEncodedContentStream.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ADODB.Stream GetDecodedContentStream();
        
        /// <summary>
        /// This is the IBodyPart version of GetStream. Because it is explicit, a call on a
        /// MessageClass variable binds to the public GetStream, and only an IBodyPart-typed
        /// reference reaches this one.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        extern ADODB.Stream IBodyPart.GetStream();
        
        /// <summary>
        /// Both arguments go in as BSTRs and the result comes back as a BSTR converted to a managed
        /// string.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetFieldParameter([In()] [MarshalAs(UnmanagedType.BStr)] string FieldName, [In()] [MarshalAs(UnmanagedType.BStr)] string Parameter);
        
        /// <summary>
        /// This is the IBodyPart counterpart of the public GetInterface, reachable only through
        /// IBodyPart. Its result is likewise an IDispatch that callers must cast.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        extern object IBodyPart.GetInterface([In()] [MarshalAs(UnmanagedType.BStr)] string Interface);
    }
    
    /// <summary>
    /// Specifies a value used for the Importance field on the Message.
    /// </summary>
    public enum cdoImportanceValues
    {
        /// <summary>
        /// Specifies low importance.
        /// </summary>
        cdoLow = 0,
        
        /// <summary>
        /// Specifies normal importance.
        /// </summary>
        cdoNormal = 1,
        
        /// <summary>
        /// Specifies high importance.
        /// </summary>
        cdoHigh = 2,
    }
    
    /// <summary>
    /// Specifies a value used for the Priority field on the message.
    /// </summary>
    public enum cdoPriorityValues
    {
        /// <summary>
        /// Marks the message as being not urgent.
        /// </summary>
        cdoPriorityNonUrgent = -1,
        
        /// <summary>
        /// Specifies normal priority.
        /// </summary>
        cdoPriorityNormal = 0,
        
        /// <summary>
        /// Sets the priority to urgent.
        /// </summary>
        cdoPriorityUrgent = 1,
    }
    
    /// <summary>
    /// Indicates the sensitivity of the message.
    /// </summary>
    public enum cdoSensitivityValues
    {
        /// <summary>
        /// The message is not marked for sensitivity.
        /// </summary>
        cdoSensitivityNone = 0,
        
        /// <summary>
        /// Personal indicates that the message is of a personal nature.
        /// </summary>
        cdoPersonal = 1,
        
        /// <summary>
        /// Private indicates that the message is private.
        /// </summary>
        cdoPrivate = 2,
        
        /// <summary>
        /// Company Confidential indicates that the message should only be seen by the intended recipient.
        /// </summary>
        cdoCompanyConfidential = 3,
    }
}

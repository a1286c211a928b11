/*
 * Declares managed views of the CDO COM library so .NET code can create its configuration and
 * drop-directory objects, work with MIME body parts through IBodyPart, and pass the strings, codes
 * and option values that library uses. The two ComImport classes and the interface have no managed
 * bodies: each extern member is forwarded by the runtime to the underlying COM object, through its
 * vtable for early-bound calls or through IDispatch, using each member's DispId, for late-bound
 * ones. Data crosses the boundary as BSTR strings, ADODB Stream and Fields objects, and interface
 * pointers, so what one call returns, such as a part from AddBodyPart or a stream from GetStream,
 * is itself a COM wrapper that can be called on in turn. The abstract classes hold only const
 * strings and ints, such as field names and error codes, and the enums hold option values, so none
 * of them is ever instantiated.
 */
namespace CDO
{
    /// <summary>
    /// ComImport together with the Guid makes new ConfigurationClass() ask COM to create the object
    /// registered under that class id; if no such class is registered, construction throws a
    /// COMException. TypeLibType 2 is TypeLibTypeFlags.FCanCreate, marking the class creatable.
    /// ClassInterfaceType.None exposes no class interface to COM, so COM clients see the object
    /// through IConfiguration and Configuration. The DefaultMember attribute makes reflection-based
    /// default-member lookups resolve to the name Fields.
    /// </summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(2)))]
    [System.Runtime.InteropServices.GuidAttribute("CD000002-8B95-11D1-82DB-00C04FB1625D")]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Reflection.DefaultMemberAttribute("Fields")]
    public class ConfigurationClass : IConfiguration, Configuration
    {
        
        /// <summary>
        /// The name goes over as a BSTR and the result comes back as an IDispatch pointer wrapped
        /// in a runtime-callable wrapper, so callers cast it to the interface they need or use it
        /// through dynamic; casting triggers a QueryInterface and throws InvalidCastException if
        /// the object does not support it. DispId 160 is the same id as on IBodyPart.GetInterface,
        /// and late-bound callers find the method by that id.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(160)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        public virtual extern object GetInterface([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Interface);
        
        /// <summary>
        /// LoadFrom crosses as the underlying integer of the CdoConfigSource enum. URL is marked
        /// Optional with no default value, so a C# caller that leaves it out passes null, which
        /// crosses as a null BSTR. Late-bound callers reach this method by DispId 50.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(50)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Load([System.Runtime.InteropServices.InAttribute()] CdoConfigSource LoadFrom, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] [System.Runtime.InteropServices.OptionalAttribute()] string URL);
    }
    
    /// <summary>
    /// Built like ConfigurationClass: TypeLibType 2 is FCanCreate, so new DropDirectoryClass() has
    /// COM create the object registered under this Guid, and no class interface is exposed, so COM
    /// clients see it through IDropDirectory and DropDirectory.
    /// </summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(2)))]
    [System.Runtime.InteropServices.GuidAttribute("CD000004-8B95-11D1-82DB-00C04FB1625D")]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.ComImportAttribute()]
    public class DropDirectoryClass : IDropDirectory, DropDirectory
    {
        
        /// <summary>
        /// Returns an IMessages interface pointer wrapped for managed use rather than an IDispatch,
        /// so no cast is needed. DirName is Optional without a default, so omitting it in C# passes
        /// null to the COM side as a null BSTR.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(200)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern IMessages GetMessages([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] [System.Runtime.InteropServices.OptionalAttribute()] string DirName);
    }
    
    /// <summary>
    /// TypeLibType 4288 is 0x1000 + 0x80 + 0x40, the TypeLibTypeFlags FDispatchable, FNonExtensible
    /// and FDual, so the interface can be called early-bound through its vtable or late-bound
    /// through IDispatch. With no InterfaceType attribute the runtime treats it as dual, and for a
    /// ComImport interface the order of member declarations determines the vtable slots:
    /// reordering, inserting or removing members would route early-bound calls to the wrong native
    /// method even while every DispId stays correct.
    /// </summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(4288)))]
    [System.Runtime.InteropServices.GuidAttribute("CD000021-8B95-11D1-82DB-00C04FB1625D")]
    [System.Runtime.InteropServices.ComImportAttribute()]
    public interface IBodyPart
    {
        
        /// <summary>
        /// DispIds here do not follow declaration order: this getter is 253 and the next is 252.
        /// That is harmless because early-bound calls use the declaration position and late-bound
        /// calls use the id, but each of the two has to be kept as it is on its own.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(253)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        ADODB.Stream GetDecodedContentStream();
        
        /// <summary>
        /// Returns an ADODB.Stream wrapper like the getter above; the two differ only in DispId and
        /// vtable position as far as this declaration shows, so swapping their order would swap
        /// which native method each name calls.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(252)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        ADODB.Stream GetEncodedContentStream();
        
        /// <summary>
        /// Both arguments and the result cross as BSTRs, so a null .NET string goes over as a null
        /// BSTR and a null BSTR that comes back arrives as null rather than as an empty string.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(255)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetFieldParameter([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FieldName, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Parameter);
        
        /// <summary>
        /// Same contract and DispId 160 as ConfigurationClass.GetInterface: the name goes as a BSTR
        /// and an IDispatch wrapper comes back, which the caller casts to the interface it asked
        /// for; a cast to an interface the object does not support throws InvalidCastException.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(160)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        object GetInterface([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Interface);
        
        /// <summary>
        /// The result is the ADODB interop Stream type, not a System.IO.Stream, so it is read and
        /// written with ADODB methods such as Read, ReadText and SaveToFile, not with .NET stream
        /// readers.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(254)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        ADODB.Stream GetStream();
        
        /// <summary>
        /// Returns an IBodyPart wrapper, on which AddBodyPart can be called again, so calls can be
        /// chained to build nested parts. Index has the C# default -1, so AddBodyPart() sends -1;
        /// that default is copied into each calling assembly at build time, so changing it here
        /// reaches callers only after they are rebuilt.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(250)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        IBodyPart AddBodyPart([System.Runtime.InteropServices.InAttribute()] int Index = -1);
        
        /// <summary>
        /// FileName is sent as a BSTR and nothing is returned, so a failure reaches the caller only
        /// as a COMException whose HResult can be compared with the CdoErrors constants.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(251)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SaveToFile([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName);
        
        /// <summary>
        /// Read-only, with the same DispId 203 on the property and on its getter, so both map to
        /// one dispatch member. The ADODB.Fields value is a COM collection wrapper, not a .NET
        /// collection.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(203)]
        ADODB.Fields Fields
        {
            // InternalCall marks the accessor as carried out by the runtime's COM call path
            // instead of managed code, which is why it has no body.
            [System.Runtime.InteropServices.DispIdAttribute(203)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
            get;
        }
        
        /// <summary>
        /// Read-only under DispId 207, like Fields: the IDataSource object is obtained from the
        /// part and cannot be assigned through this interface.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(207)]
        IDataSource DataSource
        {
            // Marshaled as UnmanagedType.Interface, so the caller receives the IDataSource view
            // directly instead of an IDispatch that would need a cast.
            [System.Runtime.InteropServices.DispIdAttribute(207)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
            get;
        }
    }
    
    /// <summary>CdoEncodingType</summary>
    public abstract class CdoEncodingType
    {
        /// <summary>
        /// Values are lower-case transfer-encoding tokens. Being const, each value is copied into
        /// every assembly that uses it at build time, so a changed value reaches callers only after
        /// they are rebuilt.
        /// </summary>
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdo7bit = "7bit";
        
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdo8bit = "8bit";
        
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoBase64 = "base64";
        
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoBinary = "binary";
        
        /// <summary>
        /// The only token here that is a hyphenated name mixing letters and digits; like the others
        /// it is kept exactly, with no surrounding spaces or quotes.
        /// </summary>
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoMacBinHex40 = "mac-binhex40";
        
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoQuotedPrintable = "quoted-printable";
        
        /// <summary>
        /// The class is abstract and has only consts, so it is a grouping of names and never
        /// created; refer to members as CdoEncodingType.cdoUuencode and so on.
        /// </summary>
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoUuencode = "uuencode";
    }
    
    /// <summary>CdoErrors</summary>
    public abstract class CdoErrors
    {
        /// <summary>
        /// Codes are negative ints because a failing HRESULT has its top bit set; compare them with
        /// COMException.HResult or ErrorCode. As const int values they work as case labels, for
        /// example switch (ex.HResult) { case CdoErrors.CDO_E_NOT_OPENED: ... }.
        /// </summary>
        public const int CDO_E_UNCAUGHT_EXCEPTION = -2147220991;
        
        /// <summary>
        /// This first run rises by one per name, so CDO_E_NOT_OPENED is CDO_E_UNCAUGHT_EXCEPTION +
        /// 1, that is -2147220991 + 1 = -2147220990.
        /// </summary>
        public const int CDO_E_NOT_OPENED = -2147220990;
        
        public const int CDO_E_UNSUPPORTED_DATASOURCE = -2147220989;
        
        public const int CDO_E_INVALID_PROPERTYNAME = -2147220988;
        
        public const int CDO_E_PROP_UNSUPPORTED = -2147220987;
        
        public const int CDO_E_INACTIVE = -2147220986;
        
        public const int CDO_E_NO_SUPPORT_FOR_OBJECTS = -2147220985;
        
        public const int CDO_E_NOT_AVAILABLE = -2147220984;
        
        public const int CDO_E_NO_DEFAULT_DROP_DIR = -2147220983;
        
        public const int CDO_E_SMTP_SERVER_REQUIRED = -2147220982;
        
        public const int CDO_E_NNTP_SERVER_REQUIRED = -2147220981;
        
        public const int CDO_E_RECIPIENT_MISSING = -2147220980;
        
        public const int CDO_E_FROM_MISSING = -2147220979;
        
        public const int CDO_E_SENDER_REJECTED = -2147220978;
        
        public const int CDO_E_RECIPIENTS_REJECTED = -2147220977;
        
        public const int CDO_E_NNTP_POST_FAILED = -2147220976;
        
        public const int CDO_E_SMTP_SEND_FAILED = -2147220975;
        
        public const int CDO_E_CONNECTION_DROPPED = -2147220974;
        
        public const int CDO_E_FAILED_TO_CONNECT = -2147220973;
        
        public const int CDO_E_INVALID_POST = -2147220972;
        
        public const int CDO_E_AUTHENTICATION_FAILURE = -2147220971;
        
        public const int CDO_E_INVALID_CONTENT_TYPE = -2147220970;
        
        public const int CDO_E_LOGON_FAILURE = -2147220969;
        
        public const int CDO_E_HTTP_NOT_FOUND = -2147220968;
        
        public const int CDO_E_HTTP_FORBIDDEN = -2147220967;
        
        public const int CDO_E_HTTP_FAILED = -2147220966;
        
        public const int CDO_E_MULTIPART_NO_DATA = -2147220965;
        
        public const int CDO_E_INVALID_ENCODING_FOR_MULTIPART = -2147220964;
        
        public const int CDO_E_UNSAFE_OPERATION = -2147220963;
        
        public const int CDO_E_PROP_NOT_FOUND = -2147220962;
        
        /// <summary>
        /// The run skips -2147220961, between CDO_E_PROP_NOT_FOUND at -2147220962 and this code at
        /// -2147220960, so that value falls to the default branch of a switch built from these
        /// constants.
        /// </summary>
        public const int CDO_E_INVALID_SEND_OPTION = -2147220960;
        
        public const int CDO_E_INVALID_POST_OPTION = -2147220959;
        
        public const int CDO_E_NO_PICKUP_DIR = -2147220958;
        
        public const int CDO_E_NOT_ALL_DELETED = -2147220957;
        
        public const int CDO_E_NO_METHOD = -2147220956;
        
        /// <summary>
        /// -2147220955 and -2147220954 also have no name: CDO_E_NO_METHOD is -2147220956 and this
        /// code is -2147220953.
        /// </summary>
        public const int CDO_E_PROP_READONLY = -2147220953;
        
        public const int CDO_E_PROP_CANNOT_DELETE = -2147220952;
        
        public const int CDO_E_BAD_DATA = -2147220951;
        
        public const int CDO_E_PROP_NONHEADER = -2147220950;
        
        public const int CDO_E_INVALID_CHARSET = -2147220949;
        
        public const int CDO_E_ADOSTREAM_NOT_BOUND = -2147220948;
        
        public const int CDO_E_CONTENTPROPXML_NOT_FOUND = -2147220947;
        
        public const int CDO_E_CONTENTPROPXML_WRONG_CHARSET = -2147220946;
        
        public const int CDO_E_CONTENTPROPXML_PARSE_FAILED = -2147220945;
        
        public const int CDO_E_CONTENTPROPXML_CONVERT_FAILED = -2147220944;
        
        public const int CDO_E_NO_DIRECTORIES_SPECIFIED = -2147220943;
        
        public const int CDO_E_DIRECTORIES_UNREACHABLE = -2147220942;
        
        public const int CDO_E_BAD_SENDER = -2147220941;
        
        public const int CDO_E_SELF_BINDING = -2147220940;
        
        public const int CDO_E_BAD_ATTENDEE_DATA = -2147220939;
        
        public const int CDO_E_ROLE_NOMORE_AVAILABLE = -2147220938;
        
        public const int CDO_E_BAD_TASKTYPE_ONASSIGN = -2147220937;
        
        public const int CDO_E_NOT_ASSIGNEDTO_USER = -2147220936;
        
        public const int CDO_E_OUTOFDATE = -2147220935;
        
        /// <summary>
        /// CDO_E_ARGUMENT1 to CDO_E_ARGUMENT5 form a separate run from -2147205120 to -2147205116,
        /// one apart each, so argument n has code -2147205120 + (n - 1); for n = 3 that gives
        /// -2147205118, CDO_E_ARGUMENT3.
        /// </summary>
        public const int CDO_E_ARGUMENT1 = -2147205120;
        
        public const int CDO_E_ARGUMENT2 = -2147205119;
        
        public const int CDO_E_ARGUMENT3 = -2147205118;
        
        public const int CDO_E_ARGUMENT4 = -2147205117;
        
        public const int CDO_E_ARGUMENT5 = -2147205116;
        
        /// <summary>
        /// These last two codes, -2146644475 and -2146644451, lie outside both runs above, so range
        /// checks based on either run do not match them.
        /// </summary>
        public const int CDO_E_NOT_FOUND = -2146644475;
        
        public const int CDO_E_INVALID_ENCODING_TYPE = -2146644451;
    }
    
    /// <summary>CdoEventStatus</summary>
    public enum CdoEventStatus
    {
        /// <summary>
        /// Only 0 and 1 are named; the enum uses the default int underlying type, so the COM side
        /// sees plain integers.
        /// </summary>
        cdoRunNextSink = 0,

        cdoSkipRemainingSinks = 1,
    }
    
    /// <summary>CdoExchange</summary>
    public abstract class CdoExchange
    {
        /// <summary>
        /// The only field name here whose prefix is none of the CdoNamespace prefixes, so it cannot
        /// be built by joining one of them with a suffix.
        /// </summary>
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoSensitivity = "http://schemas.microsoft.com/exchange/sensitivity";
    }
    
    /// <summary>CdoHTTPMail</summary>
    public abstract class CdoHTTPMail
    {
        /// <summary>
        /// Each value is CdoNamespace.cdoNSHTTPMail followed by a lower-case name, so for example
        /// cdoNSHTTPMail + "subject" equals cdoSubject.
        /// </summary>
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoAttachmentFilename = "urn:schemas:httpmail:attachmentfilename";
        
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoBcc = "urn:schemas:httpmail:bcc";
        
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoCc = "urn:schemas:httpmail:cc";
        
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoContentDispositionType = "urn:schemas:httpmail:content-disposition-type";
        
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoContentMediaType = "urn:schemas:httpmail:content-media-type";
        
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoDate = "urn:schemas:httpmail:date";
        
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoDateReceived = "urn:schemas:httpmail:datereceived";
        
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoFrom = "urn:schemas:httpmail:from";
        
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoHasAttachment = "urn:schemas:httpmail:hasattachment";
        
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoHTMLDescription = "urn:schemas:httpmail:htmldescription";
        
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoImportance = "urn:schemas:httpmail:importance";
        
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoNormalizedSubject = "urn:schemas:httpmail:normalizedsubject";
        
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoPriority = "urn:schemas:httpmail:priority";
        
        /// <summary>
        /// The suffix keeps its hyphen, as do content-disposition-type, content-media-type and
        /// thread-topic, while the C# names drop it, so lower-casing a member name does not give
        /// its suffix.
        /// </summary>
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoReplyTo = "urn:schemas:httpmail:reply-to";
        
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoSender = "urn:schemas:httpmail:sender";
        
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoSubject = "urn:schemas:httpmail:subject";
        
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoTextDescription = "urn:schemas:httpmail:textdescription";
        
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoThreadTopic = "urn:schemas:httpmail:thread-topic";
        
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoTo = "urn:schemas:httpmail:to";
    }
    
    /// <summary>CdoInterfaces</summary>
    public abstract class CdoInterfaces
    {
        /// <summary>cdoAdoStream</summary>
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoAdoStream = "_Stream";
        
        /// <summary>cdoIBodyPart</summary>
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoIBodyPart = "IBodyPart";
        
        /// <summary>cdoIConfiguration</summary>
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoIConfiguration = "IConfiguration";
        
        /// <summary>cdoIDataSource</summary>
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoIDataSource = "IDataSource";
        
        /// <summary>cdoIMessage</summary>
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoIMessage = "IMessage";
        
        /// <summary>cdoIStream</summary>
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoIStream = "IStream";
    }
    
    /// <summary>CdoMHTMLFlags</summary>
    public enum CdoMHTMLFlags
    {
        /// <summary>
        /// Values are distinct powers of two so they can be combined with |; cdoSuppressAll is 1 +
        /// 2 + 4 + 8 + 16 = 31, every other flag at once.
        /// </summary>
        cdoSuppressNone = 0,

        cdoSuppressImages = 1,

        cdoSuppressBGSounds = 2,

        cdoSuppressFrames = 4,

        cdoSuppressObjects = 8,

        /// <summary>
        /// The enum has no [Flags] attribute, so a combination such as cdoSuppressImages |
        /// cdoSuppressFrames, 1 | 4 = 5, prints as 5 from ToString instead of as flag names, and
        /// Enum.IsDefined returns false for it.
        /// </summary>
        cdoSuppressStyleSheets = 16,

        /// <summary>
        /// One flag is tested with (value &amp; cdoSuppressFrames) != 0; for cdoSuppressAll that is
        /// 31 &amp; 4 = 4, so the test is true.
        /// </summary>
        cdoSuppressAll = 31,
    }
    
    /// <summary>CdoMailHeader</summary>
    public abstract class CdoMailHeader
    {
        /// <summary>cdoApproved</summary>
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoApproved = "urn:schemas:mailheader:approved";
        
        /// <summary>cdoComment</summary>
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoComment = "urn:schemas:mailheader:comment";
        
        /// <summary>cdoContentBase</summary>
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoContentBase = "urn:schemas:mailheader:content-base";
        
        /// <summary>cdoContentDescription</summary>
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoContentDescription = "urn:schemas:mailheader:content-description";
        
        /// <summary>cdoContentDisposition</summary>
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoContentDisposition = "urn:schemas:mailheader:content-disposition";
        
        /// <summary>cdoContentId</summary>
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoContentId = "urn:schemas:mailheader:content-id";
        
        /// <summary>cdoContentLanguage</summary>
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoContentLanguage = "urn:schemas:mailheader:content-language";
        
        /// <summary>cdoContentLocation</summary>
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoContentLocation = "urn:schemas:mailheader:content-location";
        
        /// <summary>cdoContentTransferEncoding</summary>
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoContentTransferEncoding = "urn:schemas:mailheader:content-transfer-encoding";
        
        /// <summary>cdoContentType</summary>
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoContentType = "urn:schemas:mailheader:content-type";
        
        /// <summary>cdoControl</summary>
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoControl = "urn:schemas:mailheader:control";
        
        /// <summary>cdoDisposition</summary>
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoDisposition = "urn:schemas:mailheader:disposition";
        
        /// <summary>cdoDispositionNotificationTo</summary>
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoDispositionNotificationTo = "urn:schemas:mailheader:disposition-notification-to";
        
        /// <summary>cdoDistribution</summary>
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoDistribution = "urn:schemas:mailheader:distribution";
        
        /// <summary>cdoExpires</summary>
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoExpires = "urn:schemas:mailheader:expires";
        
        /// <summary>cdoFollowupTo</summary>
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoFollowupTo = "urn:schemas:mailheader:followup-to";
        
        /// <summary>cdoInReplyTo</summary>
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoInReplyTo = "urn:schemas:mailheader:in-reply-to";
        
        /// <summary>cdoLines</summary>
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoLines = "urn:schemas:mailheader:lines";
        
        /// <summary>cdoMessageId</summary>
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoMessageId = "urn:schemas:mailheader:message-id";
        
        /// <summary>cdoMIMEVersion</summary>
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoMIMEVersion = "urn:schemas:mailheader:mime-version";
        
        /// <summary>cdoNewsgroups</summary>
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoNewsgroups = "urn:schemas:mailheader:newsgroups";
        
        /// <summary>cdoOrganization</summary>
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoOrganization = "urn:schemas:mailheader:organization";
        
        /// <summary>cdoOriginalRecipient</summary>
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoOriginalRecipient = "urn:schemas:mailheader:original-recipient";
        
        /// <summary>cdoPath</summary>
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoPath = "urn:schemas:mailheader:path";
        
        /// <summary>cdoPostingVersion</summary>
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoPostingVersion = "urn:schemas:mailheader:posting-version";
        
        /// <summary>cdoReceived</summary>
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoReceived = "urn:schemas:mailheader:received";
        
        /// <summary>cdoReferences</summary>
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoReferences = "urn:schemas:mailheader:references";
        
        /// <summary>cdoRelayVersion</summary>
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoRelayVersion = "urn:schemas:mailheader:relay-version";
        
        /// <summary>cdoReturnPath</summary>
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoReturnPath = "urn:schemas:mailheader:return-path";
        
        /// <summary>cdoReturnReceiptTo</summary>
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoReturnReceiptTo = "urn:schemas:mailheader:return-receipt-to";
        
        /// <summary>cdoSummary</summary>
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoSummary = "urn:schemas:mailheader:summary";
        
        /// <summary>cdoThreadIndex</summary>
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoThreadIndex = "urn:schemas:mailheader:thread-index";
        
        /// <summary>cdoXMailer</summary>
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoXMailer = "urn:schemas:mailheader:x-mailer";
        
        /// <summary>cdoXref</summary>
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoXref = "urn:schemas:mailheader:xref";
        
        /// <summary>cdoXUnsent</summary>
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoXUnsent = "urn:schemas:mailheader:x-unsent";
        
        /// <summary>cdoXFidelity</summary>
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoXFidelity = "urn:schemas:mailheader:x-cdostreamhighfidelity";
    }
    
    /// <summary>CdoMessageStat</summary>
    public enum CdoMessageStat
    {
        /// <summary>
        /// Values are not contiguous: 1 has no name, so casting 1 to this enum compiles but
        /// Enum.IsDefined reports false for it.
        /// </summary>
        cdoStatSuccess = 0,

        cdoStatAbortDelivery = 2,

        cdoStatBadMail = 3,
    }
    
    /// <summary>CdoNNTPEnvelope</summary>
    public abstract class CdoNNTPEnvelope
    {
        /// <summary>
        /// Both values start with CdoNamespace.cdoNSNNTPEnvelope followed by a lower-case name.
        /// </summary>
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoNewsgroupList = "http://schemas.microsoft.com/cdo/nntpenvelope/newsgrouplist";
        
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoNNTPProcessing = "http://schemas.microsoft.com/cdo/nntpenvelope/nntpprocessing";
    }
    
    /// <summary>CdoNNTPProcessingField</summary>
    public enum CdoNNTPProcessingField
    {
        /// <summary>
        /// Powers of two like CdoMHTMLFlags and likewise without [Flags]; cdoPostMessage |
        /// cdoProcessControl is 1 | 2 = 3, a value with no name of its own.
        /// </summary>
        cdoPostMessage = 1,

        cdoProcessControl = 2,

        cdoProcessModerator = 4,
    }
    
    /// <summary>CdoNamespace</summary>
    public abstract class CdoNamespace
    {
        /// <summary>cdoNSConfiguration</summary>
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoNSConfiguration = "http://schemas.microsoft.com/cdo/configuration/";
        
        /// <summary>cdoNSContacts</summary>
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoNSContacts = "urn:schemas:contacts:";
        
        /// <summary>cdoNSHTTPMail</summary>
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoNSHTTPMail = "urn:schemas:httpmail:";
        
        /// <summary>cdoNSMailHeader</summary>
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoNSMailHeader = "urn:schemas:mailheader:";
        
        /// <summary>cdoNSNNTPEnvelope</summary>
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoNSNNTPEnvelope = "http://schemas.microsoft.com/cdo/nntpenvelope/";
        
        /// <summary>cdoNSSMTPEnvelope</summary>
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoNSSMTPEnvelope = "http://schemas.microsoft.com/cdo/smtpenvelope/";
    }
    
    /// <summary>CdoOffice</summary>
    public abstract class CdoOffice
    {
        /// <summary>
        /// Unlike the other field-name constants, its last part follows a '#' and begins with an
        /// upper-case letter.
        /// </summary>
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoKeywords = "urn:schemas-microsoft-com:office:office#Keywords";
    }
    
    /// <summary>CdoPostUsing</summary>
    public enum CdoPostUsing
    {
        /// <summary>
        /// Shares the values 1 and 2 with CdoSendUsing, but the two are distinct enum types, so
        /// passing one where the other is expected needs an explicit cast. No member is 0, so
        /// default(CdoPostUsing) is an unnamed value.
        /// </summary>
        cdoPostUsingPickup = 1,

        cdoPostUsingPort = 2,
    }
    
    /// <summary>CdoProtocolsAuthentication</summary>
    public enum CdoProtocolsAuthentication
    {
        /// <summary>
        /// cdoAnonymous is 0, the default of the enum type, so an unassigned field of this type
        /// holds cdoAnonymous.
        /// </summary>
        cdoAnonymous = 0,

        cdoBasic = 1,

        cdoNTLM = 2,
    }
    
    /// <summary>CdoReferenceType</summary>
    public enum CdoReferenceType
    {
        /// <summary>
        /// cdoRefTypeId is 0, so default(CdoReferenceType) is cdoRefTypeId.
        /// </summary>
        cdoRefTypeId = 0,

        cdoRefTypeLocation = 1,
    }
    
    /// <summary>CdoSMTPEnvelope</summary>
    public abstract class CdoSMTPEnvelope
    {
        /// <summary>
        /// Each value is CdoNamespace.cdoNSSMTPEnvelope followed by a lower-case name, so for
        /// example cdoNSSMTPEnvelope + "arrivaltime" equals cdoArrivalTime.
        /// </summary>
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoArrivalTime = "http://schemas.microsoft.com/cdo/smtpenvelope/arrivaltime";
        
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoClientIPAddress = "http://schemas.microsoft.com/cdo/smtpenvelope/clientipaddress";
        
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoMessageStatus = "http://schemas.microsoft.com/cdo/smtpenvelope/messagestatus";
        
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoPickupFileName = "http://schemas.microsoft.com/cdo/smtpenvelope/pickupfilename";
        
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoRecipientList = "http://schemas.microsoft.com/cdo/smtpenvelope/recipientlist";
        
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public const string cdoSenderEmailAddress = "http://schemas.microsoft.com/cdo/smtpenvelope/senderemailaddress";
    }
    
    /// <summary>CdoSendUsing</summary>
    public enum CdoSendUsing
    {
        /// <summary>
        /// No member has value 0, so default(CdoSendUsing) is 0, which is neither named value; a
        /// field of this type has to be set before it means anything.
        /// </summary>
        cdoSendUsingPickup = 1,

        cdoSendUsingPort = 2,
    }
    
    /// <summary>CdoTimeZoneId</summary>
    public enum CdoTimeZoneId
    {
        /// <summary>
        /// Values run without gaps from 0 to 82, so for a value id the test 0 &lt;= (int)id
        /// &amp;&amp; id &lt; cdoInvalidTimeZone is true for every other named member. cdoUTC is 0
        /// and therefore also default(CdoTimeZoneId).
        /// </summary>
        cdoUTC = 0,

        cdoGMT = 1,

        cdoSarajevo = 2,

        cdoParis = 3,

        cdoBerlin = 4,

        cdoEasternEurope = 5,

        cdoPrague = 6,

        cdoAthens = 7,

        cdoBrasilia = 8,

        cdoAtlanticCanada = 9,

        cdoEastern = 10,

        cdoCentral = 11,

        cdoMountain = 12,

        cdoPacific = 13,

        cdoAlaska = 14,

        cdoHawaii = 15,

        cdoMidwayIsland = 16,

        cdoWellington = 17,

        cdoBrisbane = 18,

        cdoAdelaide = 19,

        cdoTokyo = 20,

        cdoSingapore = 21,

        cdoBangkok = 22,

        cdoBombay = 23,

        cdoAbuDhabi = 24,

        cdoTehran = 25,

        cdoBaghdad = 26,

        cdoIsrael = 27,

        cdoNewfoundland = 28,

        cdoAzores = 29,

        cdoMidAtlantic = 30,

        cdoMonrovia = 31,

        cdoBuenosAires = 32,

        cdoCaracas = 33,

        cdoIndiana = 34,

        cdoBogota = 35,

        cdoSaskatchewan = 36,

        cdoMexicoCity = 37,

        cdoArizona = 38,

        cdoEniwetok = 39,

        cdoFiji = 40,

        cdoMagadan = 41,

        cdoHobart = 42,

        cdoGuam = 43,

        cdoDarwin = 44,

        cdoBeijing = 45,

        cdoAlmaty = 46,

        cdoIslamabad = 47,

        cdoKabul = 48,

        cdoCairo = 49,

        cdoHarare = 50,

        cdoMoscow = 51,

        cdoFloating = 52,

        cdoCapeVerde = 53,

        cdoCaucasus = 54,

        cdoCentralAmerica = 55,

        cdoEastAfrica = 56,

        cdoMelbourne = 57,

        cdoEkaterinburg = 58,

        cdoHelsinki = 59,

        cdoGreenland = 60,

        cdoRangoon = 61,

        cdoNepal = 62,

        cdoIrkutsk = 63,

        cdoKrasnoyarsk = 64,

        cdoSantiago = 65,

        cdoSriLanka = 66,

        cdoTonga = 67,

        cdoVladivostok = 68,

        cdoWestCentralAfrica = 69,

        cdoYakutsk = 70,

        cdoDhaka = 71,

        cdoSeoul = 72,

        cdoPerth = 73,

        cdoArab = 74,

        cdoTaipei = 75,

        cdoSydney2000 = 76,

        cdoChihuahua = 77,

        cdoCanberraCommonwealthGames2006 = 78,

        cdoAdelaideCommonwealthGames2006 = 79,

        cdoHobartCommonwealthGames2006 = 80,

        cdoTijuana = 81,

        /// <summary>
        /// The highest value; any int above 82, or below 0, still casts to CdoTimeZoneId without
        /// error, so ids read from outside need a range check against this bound before use.
        /// </summary>
        cdoInvalidTimeZone = 82,
    }
}

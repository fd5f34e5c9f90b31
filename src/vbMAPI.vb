Imports System.Runtime.InteropServices

''' <summary>
''' Mirrors the first seven slots of a COM IDispatch vtable: the three IUnknown entries, then
''' the four IDispatch entries. Sequential layout ties each field to its slot offset, so fields
''' must never be reordered, inserted or removed.
''' </summary>
<StructLayout(LayoutKind.Sequential)>
Friend Structure IDispatchVTable
	Public QueryInterface As IntPtr
	Public AddRef As IntPtr
	Public ReleaseRef As IntPtr
	Public GetTypeInfoCount As IntPtr
	Public GetTypeInfo As IntPtr
	Public GetIDsOfNames As IntPtr
	Public Invoke As IntPtr
End Structure

''' <summary>
''' This interface is IDispatch-only, so every call is late bound through GetIDsOfNames and
''' Invoke. The member names must match the library's; their order does not matter.
''' </summary>
<ComImport>
<InterfaceType(ComInterfaceType.InterfaceIsIDispatch)>
<Guid("33A40B1C-77E2-9A31-6262-B74F21CC100D")>
Public Interface vbMAPI_ClassFactory
	''' <summary>
	''' VB Long is 64 bits wide, so DefaultOptionBase travels as a 64-bit integer. The handle
	''' and the function pointer are passed as raw pointer-sized values.
	''' </summary>
	Sub Init(ByVal Kernel32Handle As IntPtr, ByVal GetProcAddressPtr As IntPtr, ByVal DefaultOptionBase As Long, ByVal NativeCode As String)
	Function NewSession() As vbMAPI_Session
	Function NewOutlookWrapper(OutlookObject As Object, Optional NoSave As Boolean = False) As vbMAPI_MailItem
End Interface
#Region "Constants"
Public Enum ExceptionCodesEnum As Integer
	'standard VBDataMgr class exceptions
	E_OUT_OF_MEMORY = &H80042210I
	E_FILE_ERROR = &H8004220CI
	E_CLOSING_FILE = &H8004220FI
	E_FILE_NOT_FOUND2 = &H8004220AI

	'drivers
	E_INVALIDARG = &H80070057I
	E_UNEXPECTED = &H8000FFFFI
	E_ACCESSDENIED = &H80070005I
	E_FAIL = &H80004005I
	DISP_E_BADPARAMCOUNT = &H8002000EI
	DISP_E_BADVARTYPE = &H80020008I
	''' <summary>
	''' This is Win32 error 2 wrapped in the 0x8007 HRESULT prefix. It differs from
	''' E_FILE_NOT_FOUND2, which is the library's own code.
	''' </summary>
	E_FILE_NOT_FOUND = &H80070002I
	'vbMapi specific exceptions
	'session, loading, etc.
	E_ALREADY_LOGGED_ON = &H80042201I
	E_SESSION_NOT_LOGGED_ON = &H80042202I
	E_INVALID_STORE = &H80042203I
	E_INVALID_FOLDER = &H80042204I
	E_INVALID_MAILITEM = &H80042205I
	E_INVALID_SESSION = &H80042206I
	E_INVALID_ACCOUNT = &H80042207I
	E_UNABLE_TO_OPEN_ADDRESSBOOK = &H80042208I
	E_FAILED_TO_CREATE_ATTACHMENT = &H80042209I
	E_OPENING_STREAM = &H8004220BI
	E_CREATING_FILE = &H8004220DI
	E_WRITING_FILE = &H8004220EI
	E_READING_STREAM = &H80042211I
	E_OPENING_ACCOUNT = &H80042212I
	E_UNABLE_TO_ACCESS_OUTLOOK_ACCOUNTS = &H80042213I
	E_OBTAINING_ACCOUNT_INFO = &H80042214I
	E_ENUMERATING_PROPERTIES = &H80042215I
	E_UNSUPPORTED = &H80042216I
	E_WRITING_PROPERTY = &H80042217I
	E_FAILED_TO_WRAP_OBJECT = &H80042218I
	E_UNRESOLVABLE_RECIPIENTS = &H80042219I
	E_OBJECT_MOVED_OR_DELETED = &H8004221AI
	E_DLL_ERROR = &H8004221BI
	E_DELETED_RECIPIENT = &H80042220I
	E_OLK_ACCOUNT_MANAGER = &H80042221I
	E_INVALID_INDEX = &H80042222I
	E_INVALID_ADDRESSENTRY = &H80042223I
	E_INVALID_ENTRYID = &H80042224I
	E_PROP_NOT_SET = &H80042225I
	E_INVALID_SIGNATURENAME = &H80042226I
	E_WRITING_STREAM = &H80042227I
	E_INVALID_PROFILESERVICE = &H80042228I
	E_INVALID_PROFILESERVICEPROVIDER = &H80042229I
	E_INVALID_PROFILESECTION = &H8004222AI
	E_DELETED_ATTACHMENT = &H8004222BI
	E_INVALID_ADDRESSLIST = &H8004222CI
	E_INVALID_ADDRESSBOOK = &H8004222DI
	E_NO_DEFAULT_PROFILE = &H8004222EI
	E_MAPI_DLL_BITNESS = &H8004222FI
	E_SYNC_MANAGER_INUSE = &H80042230I
	E_OLK_SYNC_MANAGER = &H80042231I

	'mime and restrictions
	E_RESTRICTION_PARSER = &H80042232I
	E_OLK_MIME_CONVERTER = &H80042233I

	'MAPI specific errors
	MAPI_E_CALL_FAILED = &H80004005I
	MAPI_E_NOT_ENOUGH_MEMORY = &H8007000EI
	MAPI_E_INVALID_PARAMETER = &H80070057I
	MAPI_E_INTERFACE_NOT_SUPPORTED = &H80004002I
	MAPI_E_NO_ACCESS = &H80070005I

	'Disk Attachment specific errors
	MAPI_E_NO_SUPPORT = &H80040102I
	MAPI_E_BAD_CHARWIDTH = &H80040103I
	MAPI_E_STRING_TOO_LONG = &H80040105I
	MAPI_E_UNKNOWN_FLAGS = &H80040106I
	MAPI_E_INVALID_ENTRYID = &H80040107I
	MAPI_E_INVALID_OBJECT = &H80040108I
	MAPI_E_OBJECT_CHANGED = &H80040109I
	MAPI_E_OBJECT_DELETED = &H8004010AI
	MAPI_E_BUSY = &H8004010BI
	MAPI_E_NOT_ENOUGH_DISK = &H8004010DI
	MAPI_E_NOT_ENOUGH_RESOURCES = &H8004010EI
	MAPI_E_NOT_FOUND = &H8004010FI
	MAPI_E_VERSION = &H80040110I
	MAPI_E_LOGON_FAILED = &H80040111I
	MAPI_E_SESSION_LIMIT = &H80040112I
	MAPI_E_USER_CANCEL = &H80040113I
	MAPI_E_UNABLE_TO_ABORT = &H80040114I
	MAPI_E_NETWORK_ERROR = &H80040115I
	MAPI_E_DISK_ERROR = &H80040116I
	MAPI_E_TOO_COMPLEX = &H80040117I
	MAPI_E_BAD_COLUMN = &H80040118I
	MAPI_E_COMPUTED = &H8004011AI
	MAPI_E_CORRUPT_DATA = &H8004011BI
	MAPI_E_UNCONFIGURED = &H8004011CI
	MAPI_E_FAILONEPROVIDER = &H8004011DI
	MAPI_E_UNKNOWN_CPID = &H8004011EI
	MAPI_E_UNKNOWN_LCID = &H8004011FI

	'Netware error codes
	MAPI_E_PASSWORD_CHANGE_REQUIRED = &H80040120I
	MAPI_E_PASSWORD_EXPIRED = &H80040121I
	MAPI_E_INVALID_WORKSTATION_ACCOUNT = &H80040122I
	MAPI_E_INVALID_ACCESS_TIME = &H80040123I
	MAPI_E_ACCOUNT_DISABLED = &H80040124I
	MAPI_E_END_OF_SESSION = &H80040200I
	MAPI_E_UNKNOWN_ENTRYID = &H80040201I
	MAPI_E_MISSING_REQUIRED_COLUMN = &H80040202I
	''' <summary>
	''' No sign bit is set, so this is a warning, not a failure: 0x40203 is 262659. Interop
	''' raises no exception for it, and callers see success.
	''' </summary>
	MAPI_W_NO_SERVICE = &H40203

	' Property specific MAPI codes
	MAPI_E_BAD_VALUE = &H80040301I
	MAPI_E_INVALID_TYPE = &H80040302I
	MAPI_E_TYPE_NO_SUPPORT = &H80040303I
	MAPI_E_UNEXPECTED_TYPE = &H80040304I
	MAPI_E_TOO_BIG = &H80040305I
	MAPI_E_DECLINE_COPY = &H80040306I
	MAPI_E_UNEXPECTED_ID = &H80040307I

	''' <summary>
	''' This is a positive warning code, as are the other MAPI_W_ entries. A call returning it
	''' has succeeded, possibly only in part.
	''' </summary>
	MAPI_W_ERRORS_RETURNED = &H40380I

	' Table specific MAPI codes
	MAPI_E_UNABLE_TO_COMPLETE = &H80040400I
	MAPI_E_TIMEOUT = &H80040401I
	MAPI_E_TABLE_EMPTY = &H80040402I
	MAPI_E_TABLE_TOO_BIG = &H80040403I

	MAPI_E_INVALID_BOOKMARK = &H80040405I

	MAPI_W_POSITION_CHANGED = &H40481I
	MAPI_W_APPROX_COUNT = &H40482I

	' Transport specific MAPI codes
	MAPI_E_WAIT = &H80040500I
	MAPI_E_CANCEL = &H80040501I
	MAPI_E_NOT_ME = &H80040502I

	MAPI_W_CANCEL_MESSAGE = &H40580I

	' Message Store, Folder, and Message specific MAPI codes
	MAPI_E_CORRUPT_STORE = &H80040600I
	MAPI_E_NOT_IN_QUEUE = &H80040601I
	MAPI_E_NO_SUPPRESS = &H80040602I
	MAPI_E_COLLISION = &H80040604I
	MAPI_E_NOT_INITIALIZED = &H80040605I
	MAPI_E_NON_STANDARD = &H80040606I
	MAPI_E_NO_RECIPIENTS = &H80040607I
	MAPI_E_SUBMITTED = &H80040608I
	MAPI_E_HAS_FOLDERS = &H80040609I
	MAPI_E_HAS_MESSAGES = &H8004060AI
	MAPI_E_FOLDER_CYCLE = &H8004060BI

	MAPI_W_PARTIAL_COMPLETION = &H40680I

	' Address Book specific MAPI codes
	MAPI_E_AMBIGUOUS_RECIP = &H80040700I

	'****************************************************************************
	' Compound Document specific errors
	'****************************************************************************
	' The values of these constants are actually less
	' than 0xffff0000 because the storage/stream error
	' codes wrap at 16 bits.  This doesn't matter because
	' the HRESULT macros do not sign extend.
	STG_E_INVALIDFUNCTION = &H80030001I '  most often an invalid flag was passed in
	STG_E_FILENOTFOUND = &H80030002I '  creating a file that does not exist
	STG_E_PATHNOTFOUND = &H80030003I '  creating a file in a directory that does not exist
	STG_E_TOOMANYOPENFILES = &H80030004I '  the implementation has a fixed number of slots for open items
	STG_E_ACCESSDENIED = &H80030005I '  most often trying to open the file for write when it is readonly
	STG_E_INVALIDHANDLE = &H80030006I
	STG_E_INSUFFICIENTMEMORY = &H80030008I
	STG_E_INVALIDPOINTER = &H80030009I
	STG_E_NOMOREFILES = &H80030012I
	STG_E_DISKISWRITEPROTECTED = &H80030013I
	STG_E_SEEKERROR = &H80030019I
	STG_E_WRITEFAULT = &H8003001DI
	STG_E_READFAULT = &H8003001EI
	STG_E_SHAREVIOLATION = &H80030020I
	STG_E_LOCKVIOLATION = &H80030021I
	STG_E_FILEALREADYEXISTS = &H80030050I
	STG_E_INVALIDPARAMETER = &H80030057I
	STG_E_MEDIUMFULL = &H80030070I
	STG_E_ABNORMALAPIEXIT = &H800300FAI '  this error code is returned by the physicalized status document code and allows objects to follow the same error handling code as storage
	STG_E_INVALIDHEADER = &H800300FBI '  compound document invalid format
	STG_E_INVALIDNAME = &H800300FCI '  file/stream/directory name is invalid if containing a path or too long or having illegal characters or zero length
	STG_E_UNKNOWN = &H800300FDI
	STG_E_UNIMPLEMENTEDFUNCTION = &H800300FEI
	STG_E_INVALIDFLAG = &H800300FFI '  a flag value is invalid
	STG_E_INUSE = &H80030100I '  an item is still open
	STG_E_NOTCURRENT = &H80030101I '  Commit/Revert must be done before the call
	STG_E_REVERTED = &H80030102I '  object has been invalidated by an Revert call
	STG_E_CANTSAVE = &H80030103I '  can't save (usually a readonly stream was changed)
	STG_E_OLDFORMAT = &H80030104I '  the object format is obsolete
	STG_E_OLDDLL = &H80030105I '  a DLL is old
	STG_E_SHAREREQUIRED = &H80030106I '  sharing violation
	STG_E_NOTFILEBASEDSTORAGE = &H80030107I '  object is not based on a disk file
	STG_E_EXTANTMARSHALLINGS = &H80030108I '  can't open twice for write and must break strong lock because still opened
	STG_E_DOCFILECORRUPT = &H80030109I
	STG_E_BADBASEADDRESS = &H80030110I
	STG_E_DOCFILETOOLARGE = &H80030111I
	STG_E_NOTSIMPLEFORMAT = &H80030112I
	STG_E_INCOMPLETE = &H80030201I
	STG_E_TERMINATED = &H80030202I
	MAPI_E_EXTENDED_ERROR = &H80040119I

	''' <summary>
	''' These codes come from COM activation, not from the library. They can surface before any
	''' library object exists.
	''' </summary>
	E_CLASSNOTREG = &H80040154I
	CO_E_CLASSSTRING = &H800401F3I

	''' <summary>
	''' Account-manager codes sit in facility 0x00C, separate from the library's facility 4
	''' codes.
	''' </summary>
	E_ACCT_NOT_FOUND = &H800C8101I
	E_ACCT_UI_BUSY = &H800C8102I
	E_ACCT_WRONG_SORT_ORDER = &H800C8105I
	E_OLK_PARAM_NOT_SUPPORTED = &H800C8003I
	E_OLK_PROP_READ_ONLY = &H800C800DI
End Enum
#End Region

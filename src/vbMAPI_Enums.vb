' Stands in for the library's enumerations that its .NET declarations reference but do not hold: only the constants the code names.
' Values are not the library's (unknown here); nothing in the add-in depends on them.

' Constants named in the declarations (as optional-parameter defaults) or in the add-in.
Public Enum EnumAccountListTab : AccountListTab_Email : End Enum
Public Enum EnumAttachmentMethod : AttachmentMethod_ByValue : End Enum
Public Enum EnumDefaultFolderType : FolderType_Outbox : End Enum
Public Enum EnumDeleteType : DeleteType_MoveToDeletedItems : End Enum
Public Enum EnumMessageFileFormat : FileFormat_MSG : End Enum
Public Enum EnumRecipientType : Recipient_TO : End Enum
Public Enum EnumShowUI : ShowUI_Never : End Enum

' Referenced as types only; NotUsed is a placeholder, since an Enum needs one member.
Public Enum EnumAccountType : NotUsed : End Enum
Public Enum EnumAddressDisplayType : NotUsed : End Enum
Public Enum EnumAutoResolveMode : NotUsed : End Enum
Public Enum EnumBodySource : NotUsed : End Enum
Public Enum EnumBusyStatus : NotUsed : End Enum
Public Enum EnumDownloadState : NotUsed : End Enum
Public Enum EnumEncodedBodyFormat : NotUsed : End Enum
Public Enum EnumFlagIcon : NotUsed : End Enum
Public Enum EnumFlagStatus : NotUsed : End Enum
Public Enum EnumFolderKind : NotUsed : End Enum
Public Enum EnumGender : NotUsed : End Enum
Public Enum EnumImportType : NotUsed : End Enum
Public Enum EnumImportance : NotUsed : End Enum
Public Enum EnumMAPIPropDataTypes : NotUsed : End Enum
Public Enum EnumMAPIPropTagSymbols : NotUsed : End Enum
Public Enum EnumMailingAddress : NotUsed : End Enum
Public Enum EnumMeetingStatus : NotUsed : End Enum
Public Enum EnumMessageItemType : NotUsed : End Enum
Public Enum EnumPSTEncryptionType : NotUsed : End Enum
Public Enum EnumSensitivity : NotUsed : End Enum
Public Enum EnumWindowHandleConstants : NotUsed : End Enum

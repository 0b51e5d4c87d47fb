''' <summary>
''' Members are numbered by position from 0, so inserting one shifts every later value, VALID
''' included.
''' </summary>
Public Enum NavigatorFileValidationResultType
    None 'Never used--only default
    NullFile
    NameAndTypeMismatch 'File's name and type do not match
    NullName
    NullHash 'No Hash value assigned to file
    NullData
    TopologySize 'Data is larger than 2,200 bytes
    NoTypeAssigned 'Must have either a NWC, NWA, RTR, or be a Support File--nothing other than that
    OtherError 'Default hit if a new case is added; may reveal error within program

    VALID 'File is okay
End Enum

Public Enum LabXValidationResultType
    None 'Used as a default value--never used as value for a returned Validate() method
    NullLabX 'Sent object is a null LabX
    InvalidLabPackSKU 'LabPack has no SKU
    InvalidLabPackName 'LabPack has no Name
    InvalidSectionSKU 'Section has no SKU
    InvalidSectionName 'Section has no Name
    InvalidLabSKU 'Lab has no SKU
    InvalidLabName 'Lab has no Name
    InvalidCompiledCurriculum 'No Curricula were loaded
    InvalidExclusiveCurriculum 'Curriculum has bad Lab_ID or is null for some reason
    MissingTopology 'No Topology files provided
    Inconsistent_NWC_RTR 'Too many Topology files per lab, number of topolies does not match number of devices
    NullSection_NonNullLab 'No null section files provided for single lab packs
    DuplicateFileNames 'Two or more files with the same name are loaded
    InvalidLabXVersion 'Version number is incorrect according to expected format
    LabXVersionMismatch 'Version number's beta release does not match the compiled curriculum's beta release
    LoneLab 'Lab exists without Section

    VALID 'LabX is valid
End Enum

Public Enum LabXOpType
    None 'Is not used by any function
    LabPack_Upsert 'Update or Insert LabPack
    LabPack_Section_Upsert 'Update or Insert LabPack, Section
    LabPack_Section_Lab_Upsert 'Update or Insert LabPack, Section, Labs
    LabPack_ExceptionInsert 'Insert LabPack
    LabPack_Section_ExceptionInsert 'Throw exception for Section, LabPack
    LabPack_Section_Lab_ExceptionInsert 'Throw exception for Section, LabPack, Labs
    Invalid 'LabX was invalid, no operation is performed
End Enum

''' <summary>
''' LabPack is fixed at 0 and the rest follow in declared order, so Section is 1 and File is 5.
''' </summary>
Public Enum NavigatorTable
    LabPack = 0
    Section
    LabSection
    Lab
    LabFile
    File
End Enum

Public Enum ExitCode
    None
    ''' <summary>
    ''' The brackets are needed because Error is a Visual Basic keyword.
    ''' </summary>
    [Error]
    Normal
End Enum


Public Enum DatabaseType
    None
    Custom
    Standard
End Enum


''' <summary>
''' None is 0, so an unassigned variable of this type holds None.
''' </summary>
Public Enum ValidateLabFilesResult
    None
    Okay
    Okay_WithForeignFiles
    WrongLabDocCount
    WrongTopologyCount
    WrongNWCCount
    DeviceCountMismatch
    ChildlessNWC
End Enum

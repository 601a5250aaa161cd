' Stand-in for SolidWorks: the swconst enum values the program uses (SolidWorks' own numbers where the program
' passes or compares a number; elsewhere the values are only distinct).
Namespace SolidWorks.Interop.swconst

    ''' <summary>
    ''' Each enum here holds only the members listed, while the SolidWorks enums define many more,
    ''' so any other SolidWorks member name will not compile against this stub.
    ''' </summary>
    Public Enum swBodyType_e
        swSolidBody = 0
    End Enum

    Public Enum swComponentSuppressionState_e
        swComponentSuppressed = 0
        swComponentLightweight = 1
        swComponentFullyResolved = 2
    End Enum

    Public Enum swComponentVisibilityState_e
        swComponentHidden = 0
        swComponentVisible = 1
    End Enum

    Public Enum swCustomInfoType_e
        swCustomInfoYesOrNo = 11
        swCustomInfoText = 30
    End Enum

    Public Enum swDeleteSelectionOptions_e
        swDelete_Children = 2
    End Enum

    Public Enum swDocumentTypes_e
        swDocPART = 1
        swDocASSEMBLY = 2
        swDocDRAWING = 3
    End Enum

    Public Enum swExportDataFileType_e
        swExportPdfData = 1
    End Enum

    Public Enum swExportToDWG_e
        swExportToDWG_ExportSheetMetal = 1
    End Enum

    Public Enum swFeatMgrPane_e
        swFeatMgrPaneBottom = 1
    End Enum

    Public Enum swFeatureNameID_e
        swFmBoundingBox = 114
    End Enum

    Public Enum swFileLoadWarning_e
        swFileLoadWarning_AlreadyOpen = 128
    End Enum

    Public Enum swOpenDocOptions_e
        swOpenDocOptions_LoadModel = 16
    End Enum

    Public Enum swRenameDocumentError_e
        swRenameDocumentError_Success = 0
        swRenameDocumentError_InternalError = 1
        swRenameDocumentError_SelectionIsNotValidFileName = 2
        swRenameDocumentError_YouCannotRenameDrawingDocuments = 3
        swRenameDocumentError_YouCannotRenameIfModelIsNotInMemory = 4
        swRenameDocumentError_YouMustResolveComponentFirst = 5
        swRenameDocumentError_YouMustResolveFileNamespace = 6
        swRenameDocumentError_YouCannotRenameRoutingComponent = 7
        swRenameDocumentError_FileNameDoesNotExists = 8
        swRenameDocumentError_InvalidFileName = 9
        swRenameDocumentError_YouCannotRenameInvalidVirtualComponents = 10
        swRenameDocumentError_FileNameIsTooLong = 11
        swRenameDocumentError_CannotRenameToOpenFileName = 12
        swRenameDocumentError_CannotRenameToTemporarilyRenameFileName = 13
        swRenameDocumentError_YouCannotRenameReadOnlyDocumentNames = 14
        swRenameDocumentError_DocumentMustBeSavedBeforeRenaming = 15
        swRenameDocumentError_YouCannotRenameVirtualComponents = 16
        swRenameDocumentError_PDMPackNetPackNotLoaded = 17
        swRenameDocumentError_YouCannotRenameToolboxComponents = 18
        swRenameDocumentError_YouCannotRenamePatternedComponents = 19
    End Enum

    Public Enum swSaveAsOptions_e
        swSaveAsOptions_Silent = 1
    End Enum

    Public Enum swSaveAsVersion_e
        swSaveAsCurrentVersion = 0
    End Enum

    Public Enum swSketchSegmentVisibility_e
        swSketchSegments_All = 1
    End Enum

    Public Enum swTreeControlItemType_e
        swFeatMgrItem_Feature = 1
        swFeatMgrItem_Component = 2
    End Enum

    Public Enum swUnitSystem_e
        swUnitSystem_CGS = 1
    End Enum

    Public Enum swUserPreferenceIntegerValue_e
        swBlindFeatureDirection = 1
    End Enum

End Namespace

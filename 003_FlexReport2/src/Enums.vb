''' <summary>Import modules, in the order of the import list of frmMain (lstModulesImport).</summary>
Public Enum ImportModes
    PCDFile = 0
    PCDFileGear = 1
    Calypso = 2
    DFQInspPlan = 3
    Metrolog = 4
    QDS = 5
    XML01 = 6
    OGP = 7
    FLR = 8
    CNCSiemens = 9
    PCDBatch = 10
    Klingelnberg = 11
    MEA = 12
    CSVRGH = 13
End Enum

''' <summary>Export modules, in the order of the export list of frmMain (lstModulesExport).</summary>
Public Enum ExportModes
    QDAS = 0
    Excel01 = 1
    Excel02 = 2
    TXT01 = 3
    IOFM_QDS = 4
    SQL = 5
    FLR = 6
    WebAPI = 7
End Enum

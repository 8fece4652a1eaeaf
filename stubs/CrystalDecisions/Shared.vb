' Stand-in for CrystalDecisions.Shared (Crystal Reports, which cannot run here):
' only the export format enum and the parameter field interface the program uses.

Namespace CrystalDecisions.Shared

    Public Enum ExportFormatType
        PortableDocFormat = 1
    End Enum

    Public Interface IParameterField
    End Interface

End Namespace

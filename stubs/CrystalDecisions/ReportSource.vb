' Stand-in for CrystalDecisions.ReportSource (Crystal Reports, which cannot run here):
' the program only imports this namespace, so it holds nothing of use.

Namespace CrystalDecisions.ReportSource

    Friend Module ReportSourceNamespace
    End Module

End Namespace

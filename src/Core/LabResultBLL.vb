Namespace Cylaza.Sysatro.CAS.Core

    ' LoadAjax creates one; the screen calls none of its members.
    Public Class LabResultBLL
    End Class

End Namespace

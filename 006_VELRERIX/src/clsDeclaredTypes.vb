''' <summary>
''' Types that callers of this library declare variables of without using any member of them.
''' clsTaxYear and clsError are the library's tax year and validation error under the names those
''' callers give them; the others hold nothing.
''' </summary>
Public Class clsTaxYear
  Inherits clsLUTaxYear
End Class

Public Class clsError
  Inherits clsTALMEVIKError
End Class

Public Class clsPayrollView
End Class

Public Class clsP38AView
End Class

Public Class clsP14ViewCIS
End Class

Public Class clsLUHolidayPayYear
End Class

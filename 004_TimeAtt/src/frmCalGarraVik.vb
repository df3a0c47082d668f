''' <summary>
''' The diligence allowance by actual working days of process type 272
''' (การคำนวนเบี้ยขยันตามวันทำงานจริง): the diligence run (frmCalDiligent), whose process counts
''' each employee's working days of the period and pays nothing without any.
''' </summary>
Public Class frmCalGarraVik
    Inherits frmCalDiligent
End Class

' Declares one menu strip item field on this Windows form.
Partial Class frmMDI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets methods with Handles clauses receive this item's events.
    ''' </summary>
    Public WithEvents _mnuCompany_22 As System.Windows.Forms.ToolStripMenuItem

End Class

' Auto enrolment process choice. SetCompanyInTreeView (modMain) declares a local of this type
' and never shows it, so the form has no content of its own.
Friend Class frmAutoEnrolProcessChoice
    Inherits System.Windows.Forms.Form
End Class

' Filled by the issue that names it in GAPS.md.
Friend Class frmAbout
    Inherits System.Windows.Forms.Form
End Class

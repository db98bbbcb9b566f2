' Filled by the issue that names it in GAPS.md.
Friend Class frmOptions
    Inherits System.Windows.Forms.Form
End Class

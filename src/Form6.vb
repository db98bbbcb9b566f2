' Filled by the issue that names it in GAPS.md.
Friend Class Form6
    Inherits System.Windows.Forms.Form
End Class

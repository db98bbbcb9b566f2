' Filled by the issue that names it in GAPS.md.
Friend Class Form5
    Inherits System.Windows.Forms.Form
End Class

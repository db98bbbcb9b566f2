' Filled by the issue that names it in GAPS.md.
Friend Class msg
    Inherits System.Windows.Forms.Form
End Class

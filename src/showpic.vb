' Filled by the issue that names it in GAPS.md.
Friend Class showpic
    Inherits System.Windows.Forms.Form
End Class

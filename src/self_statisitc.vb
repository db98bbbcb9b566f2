' Filled by the issue that names it in GAPS.md.
Friend Class self_statisitc
    Inherits System.Windows.Forms.Form
End Class

' Filled by the issue that names it in GAPS.md.
Friend Class toExcel2
    Inherits System.Windows.Forms.Form
End Class

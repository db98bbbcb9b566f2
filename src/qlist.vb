' Filled by the issue that names it in GAPS.md.
Friend Class qlist
    Inherits System.Windows.Forms.Form

    Public List1 As New System.Windows.Forms.ListBox
End Class

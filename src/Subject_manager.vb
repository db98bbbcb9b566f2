' Filled by the issue that names it in GAPS.md.
Friend Class Subject_manager
    Inherits System.Windows.Forms.Form

    Public Check1 As New System.Windows.Forms.CheckBox
    Public Combo1 As New System.Windows.Forms.ComboBox
End Class

Partial Class main_Renamed
    Inherits System.Windows.Forms.Form

    Public WithEvents _Option2_8 As System.Windows.Forms.RadioButton
    Public WithEvents Frame4 As System.Windows.Forms.GroupBox
    Public WithEvents List1 As System.Windows.Forms.CheckedListBox
    Public WithEvents Combo1 As System.Windows.Forms.ComboBox
    Public WithEvents courseselect As System.Windows.Forms.GroupBox
    Public WithEvents Option1_3 As System.Windows.Forms.RadioButton
    Public WithEvents Option1_0 As System.Windows.Forms.RadioButton
    Public WithEvents Option1_1 As System.Windows.Forms.RadioButton
    Public WithEvents Option1_2 As System.Windows.Forms.RadioButton
    Public WithEvents modeselect As System.Windows.Forms.GroupBox
    Public WithEvents Label4 As System.Windows.Forms.Label
End Class

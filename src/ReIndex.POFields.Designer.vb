Partial Class ReIndex
    Inherits System.Windows.Forms.Form

    Friend WithEvents GroupBox19 As System.Windows.Forms.GroupBox
    Friend WithEvents ChkPO As System.Windows.Forms.CheckBox
    Friend WithEvents TxtPODate As System.Windows.Forms.TextBox
    Friend WithEvents TxtPOUser As System.Windows.Forms.TextBox
End Class

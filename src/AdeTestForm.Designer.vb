Partial Class AdeTestForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents VarTermSentenceCaseRadio As RadioButton
    Friend WithEvents GraphWithStoredPivotCheckbox As CheckBox
    Friend WithEvents MaxMemoryLimitLabel As Label
    Friend WithEvents MaxMemoryLimitBox As NumericUpDown
    Friend WithEvents DateTimeAsRealCheckBox As CheckBox
    Friend WithEvents NewADEWButton As Button
End Class

Partial Class MainWindow
    Inherits System.Windows.Forms.Form

    Friend WithEvents Column15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column18 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Column19 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Column20 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Column21 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Column23 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Button_AuswRemarks As System.Windows.Forms.Button
    Friend WithEvents RadioButton_ListBHA_SortByLfdNr As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_ListBHA_SortByDatum As System.Windows.Forms.RadioButton
    Friend WithEvents Installer11 As Qualevo.Installer1
End Class

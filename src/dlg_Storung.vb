' Declares one part of a designer-generated partial Windows Forms dialog: its controls, plus a few
' fields that the class keeps between events. Panels, tab controls and tab pages hold list views,
' checked list boxes, text boxes, a data grid, buttons and menu strips. Each control is a
' WithEvents field, so handlers in the class can attach with Handles clauses, and those handlers
' follow the field when the control is reassigned. Two Shared fields are seen alike by every
' instance of the form. The index fields and the tree view data belong to each instance.
Imports CDS = Qualevo.CentralDataStore
Imports DBData = Qualevo.DBWork.DBData
Imports GlobalTools = Qualevo.tools.Functions
Imports DBView = Qualevo.DBWork.DBView



<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class dlg_Storung
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These controls are declared Friend, so any code in the same assembly can read or change them
    ''' directly, not only the form itself.
    ''' </summary>
    Friend WithEvents PanelBHA As Panel
    Friend WithEvents Panel_BHADaten As Panel
    Friend WithEvents TabControl_BHAÜbersicht As TabControl
    Friend WithEvents TabPage4 As TabPage
    Friend WithEvents TabControl_BHA_Aus_Ress As TabControl
    Friend WithEvents TabPage_BHA_Aus_Ress As TabPage
    ''' <summary>
    ''' A ListView matches subitems to columns by each column's position in its Columns collection,
    ''' not by the number in a ColumnHeader field's name, so reordering these headers changes which
    ''' value shows under which caption.
    ''' </summary>
    Friend WithEvents ListView_BHA_Ressourcen As ListView
    Friend WithEvents ColumnHeader46 As ColumnHeader
    Friend WithEvents ColumnHeader61 As ColumnHeader
    Friend WithEvents ColumnHeader62 As ColumnHeader
    Friend WithEvents ColumnHeader64 As ColumnHeader
    Friend WithEvents ColumnHeader65 As ColumnHeader
    Friend WithEvents ColumnHeader66 As ColumnHeader
    Friend WithEvents ColumnHeader67 As ColumnHeader
    Friend WithEvents ColumnHeader68 As ColumnHeader
    Friend WithEvents TabControl_BHA_Aus_Foto As TabControl
    Friend WithEvents TabPage_BHA_Aus_Foto As TabPage
    Friend WithEvents ListView_BHA_BTB As ListView
    Friend WithEvents ColumnHeader58 As ColumnHeader
    Friend WithEvents ColumnHeader57 As ColumnHeader
    Friend WithEvents ColumnHeader59 As ColumnHeader
    Friend WithEvents ColumnHeader60 As ColumnHeader
    Friend WithEvents Label16 As Label
    Friend WithEvents TabControl_BHAProps As TabControl
    Friend WithEvents TabPage_BHA_Urs_Witterung As TabPage
    Friend WithEvents Panel_Ursache_Witterung As Panel
    Friend WithEvents GroupBox_BHAWitterungTXT As GroupBox
    Friend WithEvents TextBox_BHA_Urs_Witt_Memo As TextBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents ListView_BHAWitterung As ListView
    Friend WithEvents ColumnHeader31 As ColumnHeader
    Friend WithEvents ColumnHeader32 As ColumnHeader
    Friend WithEvents ColumnHeader33 As ColumnHeader
    Friend WithEvents ColumnHeader34 As ColumnHeader
    Friend WithEvents ColumnHeader35 As ColumnHeader
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents TextBox_BHA_Urs_Witt_txt As TextBox
    ''' <summary>
    ''' A CheckedListBox tracks checked state per item in CheckedItems and CheckedIndices, apart
    ''' from the selected item. Code reading the ticks must use those collections rather than
    ''' SelectedItem.
    ''' </summary>
    Friend WithEvents CheckedListBox_BHA_Urs_Witterung As CheckedListBox
    Friend WithEvents TabPage_BHA_Urs_Vorleistungen As TabPage
    Friend WithEvents Panel_BHAVorleistung As Panel
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents TextBox_BHA_Urs_Vorl_memo As TextBox
    Friend WithEvents GroupBox6 As GroupBox
    Friend WithEvents TextBox_BHA_Urs_Vorl_Verus_txt As TextBox
    Friend WithEvents CheckedListBox_BHA_Urs_Vorl_Verur As CheckedListBox
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents CheckedListBox_BHA_Urs_Vorl As CheckedListBox
    Friend WithEvents TextBox_BHA_Urs_Vorl_txt As TextBox
    Friend WithEvents TabPage_BHA_Urs_Planung As TabPage
    Friend WithEvents Panel_BHAPlanung As Panel
    Friend WithEvents GroupBox7 As GroupBox
    Friend WithEvents TextBox_BHA_Urs_Plan_memo As TextBox
    Friend WithEvents GroupBox8 As GroupBox
    Friend WithEvents CheckedListBox_BHA_Urs_Plan_Verus_list As CheckedListBox
    Friend WithEvents TextBox_BHA_Urs_Plan_Verurs_txt As TextBox
    Friend WithEvents GroupBox9 As GroupBox
    ''' <summary>
    ''' These grid columns mix text, check box and image types. A DataGridViewCheckBoxColumn cell
    ''' holds a Boolean, or a CheckState when three-state, and a DataGridViewImageColumn cell holds
    ''' an Image, so rows must be filled with values of those types.
    ''' </summary>
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    Friend WithEvents Column10 As DataGridViewTextBoxColumn
    Friend WithEvents Column9 As DataGridViewCheckBoxColumn
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Bild As DataGridViewImageColumn
    Friend WithEvents Column4 As DataGridViewTextBoxColumn
    Friend WithEvents Splitter1 As Splitter
    Friend WithEvents TabPage_Asuwirkungen As TabPage
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents TextBox_BHA_Ausw_memo As TextBox
    Friend WithEvents GroupBox18 As GroupBox
    Friend WithEvents CheckedListBox_BHA_Ausw_list As CheckedListBox
    Friend WithEvents TextBox_BHA_Ausw_txt As TextBox
    Friend WithEvents TabControl_Fotos As TabControl
    Friend WithEvents TabPage2 As TabPage
    ''' <summary>
    ''' Rows.Add with a value list fills cells in column order, so inserting or moving a column in
    ''' the designer shifts every later value into the wrong cell.
    ''' </summary>
    Friend WithEvents DataGridView_BHAFotos As DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewImageColumn1 As DataGridViewImageColumn
    Friend WithEvents Column5 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As DataGridViewTextBoxColumn
    Friend WithEvents Column3 As DataGridViewTextBoxColumn
    Friend WithEvents Panel10 As Panel
    Friend WithEvents Label_FotoBHADatum As Label
    Friend WithEvents Label_FotoBHAID As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents Label26 As Label
    ''' <summary>
    ''' Items on this and the other menu strips raise Click through their own WithEvents fields, the
    ''' same way the buttons do.
    ''' </summary>
    Friend WithEvents MenuStrip3 As MenuStrip
    Friend WithEvents BHAFotoLöschenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Panel_Menu As Panel
    Friend WithEvents Button1 As Button
    Friend WithEvents Panel14 As Panel
    Friend WithEvents Button_OptionsBTB As Button
    Friend WithEvents miniToolStrip As StatusStrip
    Friend WithEvents Label_Autotext As Label
    Friend WithEvents ColumnHeader2 As ColumnHeader
    Friend WithEvents ColumnHeader3 As ColumnHeader
    Friend WithEvents ColumnHeader4 As ColumnHeader
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents BTBBHA_Hinzufügen_ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BTBBHA_Lösen_ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Button_BTBZuordnen As Button
    Friend WithEvents Panel2 As Panel
    Friend WithEvents ComboBox_EditRessChange As ComboBox
    Friend WithEvents TabPage_BAP As TabPage
    Friend WithEvents MenuStrip2 As MenuStrip
    Friend WithEvents Menu_SelectBAP As ToolStripMenuItem
    Friend WithEvents ListView_BAP As ListView
    Friend WithEvents ColumnHeader5 As ColumnHeader
    Friend WithEvents ColumnHeader6 As ColumnHeader
    Friend WithEvents ColumnHeader7 As ColumnHeader
    Friend WithEvents ColumnHeader8 As ColumnHeader
    Friend WithEvents ColumnHeader9 As ColumnHeader
    Friend WithEvents Button_ZeitAusBTB As Button


    ''' <summary>
    ''' Shared, so there is one value for the whole class rather than one per dialog. It outlives a
    ''' closed form, and two open instances read and overwrite the same data.
    ''' </summary>
    Public Shared BTB As CDS.BautagesberichteStruktur
    ''' <summary>
    ''' Same sharing rule as the field above: it keeps its value across instances until code assigns
    ''' it again.
    ''' </summary>
    Public Shared BB As CDS.BehinderungenBasisStruktur


    ''' <summary>
    ''' Integer fields start at zero, which is also the first valid index. Zero alone therefore
    ''' cannot tell an unset position from the first row or column.
    ''' </summary>
    Public BTBRess_RowIndex As Integer
    Public BTBRess_ColIndex As Integer
    ''' <summary>
    ''' The type is nested in dlg_SelectFromTreeview. As a per-instance field it starts at that
    ''' type's default, which is Nothing for a class or zeroed fields for a structure, until code
    ''' assigns it.
    ''' </summary>
    Public CheckedTreeViewDataBAP As dlg_SelectFromTreeview.CheckedTreeViewData_Struktur

End Class

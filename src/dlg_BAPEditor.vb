Option Explicit On
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Threading

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class dlg_BAPEditor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent creates every control. Until it has run, all the WithEvents fields below
    ''' are Nothing, so no code that touches them may come before it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes sure the base form is still disposed even when disposing the component
        ' container throws.
        Try
            ' The component container is only disposed on an explicit Dispose call (disposing
            ' True). On the finalizer path, managed objects must not be touched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Column_PSP As Global.System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column_Anfang As Global.System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column_Ende As Global.System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column_Dauer As Global.System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column_VorgangerID As Global.System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column_VorgangerUID As Global.System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column_NachfolgerID As Global.System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column_NachfolgerUID As Global.System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column_Ebene As Global.System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column_Sammler As Global.System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column_Kalender As Global.System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel16 As Panel
    Friend WithEvents RadioButton_BAPSHowIstLst As RadioButton
    Friend WithEvents Panel17 As Panel
    Friend WithEvents CheckBox_IstLeistungstext As CheckBox
    Friend WithEvents TrackBar_ZoomFaktor As TrackBar
    Friend WithEvents HScrollBar_Chart As HScrollBar
    Friend WithEvents RadioButton_ZoomFaktor As RadioButton
    Friend WithEvents RadioButton_ZoomGant As RadioButton
    Friend WithEvents RadioButton_ZoomAll As RadioButton
    Friend WithEvents Panel_ZoomScrollBar As Panel
    Friend WithEvents Panel_IstLst As Panel
    Friend WithEvents Panel_IstStor As Panel
    Friend WithEvents RadioButton_BAPSHowIstStor As RadioButton
    Friend WithEvents CheckBox_IstStorText As CheckBox
    Friend WithEvents Panel18 As Panel
    Friend WithEvents Panel19 As Panel
    Friend WithEvents Panel_Zoomfaktor As Panel
    Friend WithEvents Panel_Calender As Panel
    Friend WithEvents ComboBox_ShownCalender As ComboBox
    Friend WithEvents Panel20 As Panel
    Friend WithEvents RadioButton_ShowKalender As RadioButton
    Friend WithEvents CheckBox_IstLeistungstextAlleVrg As CheckBox
    Friend WithEvents Panel21 As Panel
    Friend WithEvents Button_EditBAPSaveBAP2 As Button

    ''' <summary>
    ''' Die UID wird benötig wenn ein neuer Vorgang hinzugefügt wird, oder ein diestehender kopiert wird
    ''' </summary>
    Dim MaxUID As Integer


    Dim CurrentTVNode As String
    Private BAPEdit As CentralDataStore.BauablaufplanStruktur


    'Variablen zur Speicherung der MinMax Dates in der ZoomAll Sicht
    Dim ZoomAllMinDate As Date = CDate("01.01.3000")
    ''' <summary>
    ''' The Min date starts later and the Max date earlier than any realistic schedule date, so the
    ''' first real date compared against each pair replaces it. Day and month are both 01, so the
    ''' culture's day/month order does not change the parsed value.
    ''' </summary>
    Dim ZoomAllMaxDate As Date = CDate("01.01.1900")

    'Variablen zur Speicherung der MinMax Dates in der ZoomGantt Sicht
    Dim ZoomGanttMinDate As Date = CDate("01.01.3000")
    ''' <summary>
    ''' These use the same start values as the ZoomAll pair, for the same reason.
    ''' </summary>
    Dim ZoomGanttMaxDate As Date = CDate("01.01.1900")

    'Variablen zur Speicherung der MinMax Dates in der ZoomFaktor Sicht
    Dim ZoomFaktorMinDate As Date = CDate("01.01.3000")
    ''' <summary>
    ''' These use the same start values as the ZoomAll pair, for the same reason.
    ''' </summary>
    Dim ZoomFaktorMaxDate As Date = CDate("01.01.1900")
    ''' <summary>
    ''' Value, range and duration start at 0, and ZoomFaktorActive starts False, so the zoom-factor
    ''' view has no stored extent until values are assigned.
    ''' </summary>
    Dim ZoomFaktorValue As Double = 0
    Dim ZoomFaktorRange As Double = 0
    Dim ZoomFaktorMiddleDate As Date ' Mittleres Datum um auch Datum neben der Mitte darstellen zu können
    Dim ZoomFaktorActive As Boolean 'Zeichnen aktiv oder nicht
    Dim ZoomFaktorDauer As Double = 0


    Dim InsertMode As Boolean = False


    Dim NeedToSave As Boolean = False
    Dim TVNameStore As String  'zwischenpeicher für den Node mit dem dieInhalte des DGV vergleichen soll
    Dim ColIndex As Integer ' zwischenspeicher für den ColumnIngex des DGV im Edit Mode
    Dim RowIndex As Integer 'zwischenspeicher für den RowIndex des DGV im Edit Mode

    Private DGVEditMode As Boolean ' sorgt dafür, dass bei selection changed ein Killfocus ausgelöst wird
    Private CB_KalenderCall As Boolean 'verhindert, dass das change event ausgeführt wird, wenn durch den code ein neues element ausgewählt wird
    Private ShowBAP As Boolean

    Private DoNotRefreshTreeviewBAP As Boolean = False
End Class

Imports System.Data.OleDb
Partial Public Class DataBaseCenter

    ''' <summary>
    ''' Loads every obstruction from behinderungen_daten into a 1-based array. For each row it also
    ''' builds the text labels, the "used" flags of each cause group, the display text of the stored
    ''' list selections, and the row's linked reports, photos and schedule tasks. It also builds a
    ''' tree with one node per stortyp and one child per obstruction. Progress is shown in the main
    ''' window's status strip, with one step per row.
    ''' </summary>
    Public Shared Function GetBehinderungen() As CentralDataStore.BehinderungenStruktur

        Dim BHAR = New CentralDataStore.BHARessourcenStruktur With {.Ressource = New CentralDataStore.BHARessourcenBasisStruktur(1000) {}}
        BHAR=GetBHARessourcen()
        Dim RBHAPersS = New CentralDataStore.RessourceBHAStructur With {.Ressource = New CentralDataStore.RessourceStorungBasisStruktur(1000) {}}
        RBHAPersS = GetRessBHA("ressourcen_personal_storung")
        Dim RBHAGeraS = New CentralDataStore.RessourceBHAStructur With {.Ressource = New CentralDataStore.RessourceStorungBasisStruktur(1000) {}}
        RBHAGeraS = GetRessBHA("ressourcen_gerat_storung")


        ' These two hold the node of the stortyp group being filled. Together with the sort order
        ' of the query they decide when a new group node starts.
        Dim currentCategoryNode As TreeNode = Nothing
        Dim currentCategoryName = ""

        Dim TreeView_BHA = New TreeView
        Dim DS = New DataSet
        Dim Dt = New DataTable
        Dim DA = New OleDbDataAdapter
        Dim DR As DataRow
        ' The order by stortyp keeps all rows of one type next to each other, and the grouping at
        ' the end of the loop depends on that. With another order, one type could show up as
        ' several group nodes.
        Dim SQL = "SELECT * from behinderungen_daten order by stortyp, bb_nr"
        DS.Tables.Add(Dt)
        DA = New OleDbDataAdapter(SQL, dbcon)
        DA.Fill(Dt)
        ' The array is sized to the row count and filled from index 1, so its upper bound equals
        ' the number of rows and slot 0 stays unused. With no rows only slot 0 exists and
        ' AnzahlBehinderungen ends at 0.
        Dim BEHLocalMain = New CentralDataStore.BehinderungenStruktur With
                            {
                            .BehinderungenDaten = New CentralDataStore.BehinderungenBasisStruktur(Dt.Rows.Count) {}
                            }

        ' The editor list holds the distinct values of the bearbeiter column across all
        ' obstructions, not only the editor of one row.
        BEHLocalMain.BearbeiterList = GetDistinctStringListFromDBByField("behinderungen_daten", "bearbeiter", False, Nothing, Nothing)

        ' The bar's maximum is the row count, and each pass of the loop advances it by exactly one
        ' step.
        ProgressWindow.ProgressBarSettings(True, Dt.Rows.Count, "Lade Störungen...", MainWindow.StatusStrip_MainWindow, MainWindow.ToolStripProgressBar_Main, MainWindow.ToolStripStatusLabel_Main)
        Dim zaehlerrows As Long = 0

        For Each DR In Dt.Rows
            zaehlerrows = zaehlerrows + 1
            ' Index is the 1-based position in this array, which differs from the database id and
            ' from bb_nr.
            BEHLocalMain.BehinderungenDaten(zaehlerrows).Index = zaehlerrows
            BEHLocalMain.BehinderungenDaten(zaehlerrows).ID = DR("id")
            BEHLocalMain.BehinderungenDaten(zaehlerrows).Nr = DR("bb_nr")
            BEHLocalMain.BehinderungenDaten(zaehlerrows).LfdNr = DR("lfdnr")
            BEHLocalMain.BehinderungenDaten(zaehlerrows).Typ = DR("stortyp")
            BEHLocalMain.BehinderungenDaten(zaehlerrows).Locked = DR("flag_lock")
            BEHLocalMain.BehinderungenDaten(zaehlerrows).Aktiv = DR("bauzeitneutral")

            ' Each of the following fields is read through its own query on the row's id. Text
            ' columns fall back to "" and date columns to Nothing when the value is missing.
            BEHLocalMain.BehinderungenDaten(zaehlerrows).BezKurz = GetSingleDBFieldValue("SELECT * from behinderungen_daten  where id=" + BEHLocalMain.BehinderungenDaten(zaehlerrows).ID.ToString, "bez_kurz", "")
            ' For example, id 12, bb_nr 4 and short text "Regen" give BezUID "[12] Regen", BezNr
            ' "[4] Regen" and BezUIDNr "[4/12] Regen".
            BEHLocalMain.BehinderungenDaten(zaehlerrows).BezUID = "[" + BEHLocalMain.BehinderungenDaten(zaehlerrows).ID.ToString + "] " + BEHLocalMain.BehinderungenDaten(zaehlerrows).BezKurz
            BEHLocalMain.BehinderungenDaten(zaehlerrows).BezNr = "[" + BEHLocalMain.BehinderungenDaten(zaehlerrows).Nr.ToString + "] " + BEHLocalMain.BehinderungenDaten(zaehlerrows).BezKurz
            BEHLocalMain.BehinderungenDaten(zaehlerrows).BezUIDNr = "[" + BEHLocalMain.BehinderungenDaten(zaehlerrows).Nr.ToString + "/" + BEHLocalMain.BehinderungenDaten(zaehlerrows).ID.ToString + "] " + BEHLocalMain.BehinderungenDaten(zaehlerrows).BezKurz
            BEHLocalMain.BehinderungenDaten(zaehlerrows).Bearbeiter = GetSingleDBFieldValue("SELECT * from behinderungen_daten  where id=" + BEHLocalMain.BehinderungenDaten(zaehlerrows).ID.ToString, "bearbeiter", "")
            BEHLocalMain.BehinderungenDaten(zaehlerrows).Ort = GetSingleDBFieldValue("SELECT * from behinderungen_daten  where id=" + BEHLocalMain.BehinderungenDaten(zaehlerrows).ID.ToString, "ort", "")
            BEHLocalMain.BehinderungenDaten(zaehlerrows).Datum = GetSingleDBFieldValue("SELECT * from behinderungen_daten  where id=" + BEHLocalMain.BehinderungenDaten(zaehlerrows).ID.ToString, "datum", Nothing)
            BEHLocalMain.BehinderungenDaten(zaehlerrows).Anfang = GetSingleDBFieldValue("SELECT * from behinderungen_daten  where id=" + BEHLocalMain.BehinderungenDaten(zaehlerrows).ID.ToString, "beginn", Nothing)
            BEHLocalMain.BehinderungenDaten(zaehlerrows).Ende = GetSingleDBFieldValue("SELECT * from behinderungen_daten  where id=" + BEHLocalMain.BehinderungenDaten(zaehlerrows).ID.ToString, "ende", Nothing)
            BEHLocalMain.BehinderungenDaten(zaehlerrows).Abmeldung = GetSingleDBFieldValue("SELECT * from behinderungen_daten  where id=" + BEHLocalMain.BehinderungenDaten(zaehlerrows).ID.ToString, "datum_abmeldung", Nothing)

            ' The situation text is stored in Text and comes from the txt_situation column.
            BEHLocalMain.BehinderungenDaten(zaehlerrows).Text = GetSingleDBFieldValue("SELECT * from behinderungen_daten  where id=" + BEHLocalMain.BehinderungenDaten(zaehlerrows).ID.ToString, "txt_situation", "")
            BEHLocalMain.BehinderungenDaten(zaehlerrows).Urs_Witt_list = GetSingleDBFieldValue("SELECT * from behinderungen_daten  where id=" + BEHLocalMain.BehinderungenDaten(zaehlerrows).ID.ToString, "Urs_Witt_list", "")
            BEHLocalMain.BehinderungenDaten(zaehlerrows).Urs_Witt_txt = GetSingleDBFieldValue("SELECT * from behinderungen_daten  where id=" + BEHLocalMain.BehinderungenDaten(zaehlerrows).ID.ToString, "Urs_Witt_txt", "")
            BEHLocalMain.BehinderungenDaten(zaehlerrows).Urs_witt_memo = GetSingleDBFieldValue("SELECT * from behinderungen_daten  where id=" + BEHLocalMain.BehinderungenDaten(zaehlerrows).ID.ToString, "Urs_witt_memo", "")
            ' The weather cause counts as used when any of its list, text or memo holds at least
            ' one character. With Or, all three lengths are checked even after one is found
            ' non-empty.
            BEHLocalMain.BehinderungenDaten(zaehlerrows).Urs_Witt_Used = (BEHLocalMain.BehinderungenDaten(zaehlerrows).Urs_Witt_list.Length > 0 Or
                                                                         BEHLocalMain.BehinderungenDaten(zaehlerrows).Urs_Witt_txt.Length > 0 Or
                                                                         BEHLocalMain.BehinderungenDaten(zaehlerrows).Urs_witt_memo.Length > 0)

            BEHLocalMain.BehinderungenDaten(zaehlerrows).Urs_Vorl_Grund_list = GetSingleDBFieldValue("SELECT * from behinderungen_daten  where id=" + BEHLocalMain.BehinderungenDaten(zaehlerrows).ID.ToString, "Urs_Vorl_Grund_list", "")
            BEHLocalMain.BehinderungenDaten(zaehlerrows).Urs_Vorl_Grund_txt = GetSingleDBFieldValue("SELECT * from behinderungen_daten  where id=" + BEHLocalMain.BehinderungenDaten(zaehlerrows).ID.ToString, "Urs_Vorl_Grund_txt", "")
            BEHLocalMain.BehinderungenDaten(zaehlerrows).Urs_Vorl_Verus_list = GetSingleDBFieldValue("SELECT * from behinderungen_daten  where id=" + BEHLocalMain.BehinderungenDaten(zaehlerrows).ID.ToString, "Urs_Vorl_Verus_list", "")
            BEHLocalMain.BehinderungenDaten(zaehlerrows).Urs_Vorl_Verurs_txt = GetSingleDBFieldValue("SELECT * from behinderungen_daten  where id=" + BEHLocalMain.BehinderungenDaten(zaehlerrows).ID.ToString, "Urs_Vorl_Verurs_txt", "")
            BEHLocalMain.BehinderungenDaten(zaehlerrows).Urs_Vorl_memo = GetSingleDBFieldValue("SELECT * from behinderungen_daten  where id=" + BEHLocalMain.BehinderungenDaten(zaehlerrows).ID.ToString, "Urs_Vorl_memo", "")
            ' The same rule covers the five parts of the Vorl group. A single non-empty part is
            ' enough to set the flag.
            BEHLocalMain.BehinderungenDaten(zaehlerrows).Urs_Vorl_Used = (BEHLocalMain.BehinderungenDaten(zaehlerrows).Urs_Vorl_Grund_list.Length > 0 Or
                                                                         BEHLocalMain.BehinderungenDaten(zaehlerrows).Urs_Vorl_Grund_txt.Length > 0 Or
                                                                         BEHLocalMain.BehinderungenDaten(zaehlerrows).Urs_Vorl_Verus_list.Length > 0 Or
                                                                         BEHLocalMain.BehinderungenDaten(zaehlerrows).Urs_Vorl_Verurs_txt.Length > 0 Or
                                                                         BEHLocalMain.BehinderungenDaten(zaehlerrows).Urs_Vorl_memo.Length > 0)


            BEHLocalMain.BehinderungenDaten(zaehlerrows).Urs_Plan_Grund_list = GetSingleDBFieldValue("SELECT * from behinderungen_daten  where id=" + BEHLocalMain.BehinderungenDaten(zaehlerrows).ID.ToString, "Urs_Plan_Grund_list", "")
            BEHLocalMain.BehinderungenDaten(zaehlerrows).Urs_Plan_Grund_txt = GetSingleDBFieldValue("SELECT * from behinderungen_daten  where id=" + BEHLocalMain.BehinderungenDaten(zaehlerrows).ID.ToString, "Urs_Plan_Grund_txt", "")
            BEHLocalMain.BehinderungenDaten(zaehlerrows).Urs_Plan_Verus_list = GetSingleDBFieldValue("SELECT * from behinderungen_daten  where id=" + BEHLocalMain.BehinderungenDaten(zaehlerrows).ID.ToString, "Urs_Plan_Verus_list", "")
            BEHLocalMain.BehinderungenDaten(zaehlerrows).Urs_Plan_Verurs_txt = GetSingleDBFieldValue("SELECT * from behinderungen_daten  where id=" + BEHLocalMain.BehinderungenDaten(zaehlerrows).ID.ToString, "Urs_Plan_Verurs_txt", "")
            BEHLocalMain.BehinderungenDaten(zaehlerrows).Urs_Plan_memo = GetSingleDBFieldValue("SELECT * from behinderungen_daten  where id=" + BEHLocalMain.BehinderungenDaten(zaehlerrows).ID.ToString, "Urs_Plan_memo", "")
            ' The planning group uses the same five-part test as the Vorl group.
            BEHLocalMain.BehinderungenDaten(zaehlerrows).Urs_Plan_Used = (BEHLocalMain.BehinderungenDaten(zaehlerrows).Urs_Plan_Grund_list.Length > 0 Or
                                                                        BEHLocalMain.BehinderungenDaten(zaehlerrows).Urs_Plan_Grund_txt.Length > 0 Or
                                                                        BEHLocalMain.BehinderungenDaten(zaehlerrows).Urs_Plan_Verus_list.Length > 0 Or
                                                                        BEHLocalMain.BehinderungenDaten(zaehlerrows).Urs_Plan_Verurs_txt.Length > 0 Or
                                                                        BEHLocalMain.BehinderungenDaten(zaehlerrows).Urs_Plan_memo.Length > 0)

            BEHLocalMain.BehinderungenDaten(zaehlerrows).Urs_Anord_Grund_list = GetSingleDBFieldValue("SELECT * from behinderungen_daten  where id=" + BEHLocalMain.BehinderungenDaten(zaehlerrows).ID.ToString, "Urs_Anord_Grund_list", "")
            BEHLocalMain.BehinderungenDaten(zaehlerrows).Urs_Anord_Grund_txt = GetSingleDBFieldValue("SELECT * from behinderungen_daten  where id=" + BEHLocalMain.BehinderungenDaten(zaehlerrows).ID.ToString, "Urs_Anord_Grund_txt", "")
            BEHLocalMain.BehinderungenDaten(zaehlerrows).Urs_Anord_Verus_list = GetSingleDBFieldValue("SELECT * from behinderungen_daten  where id=" + BEHLocalMain.BehinderungenDaten(zaehlerrows).ID.ToString, "Urs_Anord_Verus_list", "")
            BEHLocalMain.BehinderungenDaten(zaehlerrows).Urs_Anord_Verurs_txt = GetSingleDBFieldValue("SELECT * from behinderungen_daten  where id=" + BEHLocalMain.BehinderungenDaten(zaehlerrows).ID.ToString, "Urs_Anord_Verurs_txt", "")
            BEHLocalMain.BehinderungenDaten(zaehlerrows).Urs_Anord_Art_list = GetSingleDBFieldValue("SELECT * from behinderungen_daten  where id=" + BEHLocalMain.BehinderungenDaten(zaehlerrows).ID.ToString, "Urs_Anord_Art_list", "")
            BEHLocalMain.BehinderungenDaten(zaehlerrows).Urs_Anord_memo = GetSingleDBFieldValue("SELECT * from behinderungen_daten  where id=" + BEHLocalMain.BehinderungenDaten(zaehlerrows).ID.ToString, "Urs_Anord_memo", "")
            ' The order group has six parts, including the Art list, and any non-empty one of them
            ' sets its flag.
            BEHLocalMain.BehinderungenDaten(zaehlerrows).Urs_Anord_Used = (BEHLocalMain.BehinderungenDaten(zaehlerrows).Urs_Anord_Grund_list.Length > 0 Or
                                                                         BEHLocalMain.BehinderungenDaten(zaehlerrows).Urs_Anord_Grund_txt.Length > 0 Or
                                                                         BEHLocalMain.BehinderungenDaten(zaehlerrows).Urs_Anord_Verus_list.Length > 0 Or
                                                                         BEHLocalMain.BehinderungenDaten(zaehlerrows).Urs_Anord_Verurs_txt.Length > 0 Or
                                                                         BEHLocalMain.BehinderungenDaten(zaehlerrows).Urs_Anord_Art_list.Length > 0 Or
                                                                         BEHLocalMain.BehinderungenDaten(zaehlerrows).Urs_Anord_memo.Length > 0)


            BEHLocalMain.BehinderungenDaten(zaehlerrows).Ausw_list = GetSingleDBFieldValue("SELECT * from behinderungen_daten  where id=" + BEHLocalMain.BehinderungenDaten(zaehlerrows).ID.ToString, "Ausw_list", "")
            BEHLocalMain.BehinderungenDaten(zaehlerrows).Ausw_txt = GetSingleDBFieldValue("SELECT * from behinderungen_daten  where id=" + BEHLocalMain.BehinderungenDaten(zaehlerrows).ID.ToString, "Ausw_txt", "")
            BEHLocalMain.BehinderungenDaten(zaehlerrows).Ausw_memo = GetSingleDBFieldValue("SELECT * from behinderungen_daten  where id=" + BEHLocalMain.BehinderungenDaten(zaehlerrows).ID.ToString, "Ausw_memo", "")
            ' The effect group (Ausw) follows the three-part rule of the weather cause.
            BEHLocalMain.BehinderungenDaten(zaehlerrows).Ausw_Used = (BEHLocalMain.BehinderungenDaten(zaehlerrows).Ausw_list.Length > 0 Or
                                                                      BEHLocalMain.BehinderungenDaten(zaehlerrows).Ausw_txt.Length > 0 Or
                                                                      BEHLocalMain.BehinderungenDaten(zaehlerrows).Ausw_memo.Length > 0)

            ' The print date and the path of the printed file come from print_date and print_path.
            BEHLocalMain.BehinderungenDaten(zaehlerrows).DruckDatum = GetSingleDBFieldValue("SELECT * from behinderungen_daten  where id=" + BEHLocalMain.BehinderungenDaten(zaehlerrows).ID.ToString, "print_date", Nothing)
            BEHLocalMain.BehinderungenDaten(zaehlerrows).DruckName = GetSingleDBFieldValue("SELECT * from behinderungen_daten  where id=" + BEHLocalMain.BehinderungenDaten(zaehlerrows).ID.ToString, "print_path", "")

            ' A new group node starts on the first row and each time stortyp changes. For example,
            ' types A, A, B give node A with two children and node B with one.
            If currentCategoryNode Is Nothing OrElse currentCategoryName <> BEHLocalMain.BehinderungenDaten(zaehlerrows).Typ Then
                currentCategoryNode = TreeView_BHA.Nodes.Add(BEHLocalMain.BehinderungenDaten(zaehlerrows).Typ)
                currentCategoryName = BEHLocalMain.BehinderungenDaten(zaehlerrows).Typ
            End If
            ' The group node is selected so that the child below is added under it.
            TreeView_BHA.SelectedNode = currentCategoryNode
            ' The child's text uses the same "[bb_nr] short text" form as BezNr.
            TreeView_BHA.SelectedNode.Nodes.Add("[" + BEHLocalMain.BehinderungenDaten(zaehlerrows).Nr.ToString + "] " + BEHLocalMain.BehinderungenDaten(zaehlerrows).BezKurz)
            ' The child's Tag holds bb_nr, not the database id. Code that reads the tree gets the
            ' obstruction number from there.
            TreeView_BHA.SelectedNode.Nodes(TreeView_BHA.SelectedNode.Nodes.Count - 1).Tag = BEHLocalMain.BehinderungenDaten(zaehlerrows).Nr
            BEHLocalMain.TreeViewBHA = TreeView_BHA

            ' Each pair of calls applies a stored list value to one checked list box of
            ' dlg_Storung and then reads its text back from that same box. The resulting text
            ' therefore depends on the items that box contains, and the set call must come before
            ' the read.
            SetCheckStatusInCheckedListBox(True, dlg_Storung.CheckedListBox_BHA_Urs_Witterung, BEHLocalMain.BehinderungenDaten(zaehlerrows).Urs_Witt_list)
            BEHLocalMain.BehinderungenDaten(zaehlerrows).Urs_Witt_listtxt = GetCheckTextInCheckedListBox(dlg_Storung.CheckedListBox_BHA_Urs_Witterung)
            SetCheckStatusInCheckedListBox(True, dlg_Storung.CheckedListBox_BHA_Urs_Vorl, BEHLocalMain.BehinderungenDaten(zaehlerrows).Urs_Vorl_Grund_list)
            BEHLocalMain.BehinderungenDaten(zaehlerrows).Urs_Vorl_Grund_listtxt = GetCheckTextInCheckedListBox(dlg_Storung.CheckedListBox_BHA_Urs_Vorl)
            SetCheckStatusInCheckedListBox(True, dlg_Storung.CheckedListBox_BHA_Urs_Vorl_Verur, BEHLocalMain.BehinderungenDaten(zaehlerrows).Urs_Vorl_Verus_list)
            BEHLocalMain.BehinderungenDaten(zaehlerrows).Urs_Vorl_Verus_listtxt = GetCheckTextInCheckedListBox(dlg_Storung.CheckedListBox_BHA_Urs_Vorl_Verur)
            SetCheckStatusInCheckedListBox(True, dlg_Storung.CheckedListBox_BHA_Urs_Plan_Grund_list, BEHLocalMain.BehinderungenDaten(zaehlerrows).Urs_Plan_Grund_list)
            BEHLocalMain.BehinderungenDaten(zaehlerrows).Urs_Plan_Grund_listtxt = GetCheckTextInCheckedListBox(dlg_Storung.CheckedListBox_BHA_Urs_Plan_Grund_list)
            SetCheckStatusInCheckedListBox(True, dlg_Storung.CheckedListBox_BHA_Urs_Plan_Verus_list, BEHLocalMain.BehinderungenDaten(zaehlerrows).Urs_Plan_Verus_list)
            BEHLocalMain.BehinderungenDaten(zaehlerrows).Urs_Plan_Verus_listtxt = GetCheckTextInCheckedListBox(dlg_Storung.CheckedListBox_BHA_Urs_Plan_Verus_list)
            SetCheckStatusInCheckedListBox(True, dlg_Storung.CheckedListBox_BHA_Urs_Anord_Grund_list, BEHLocalMain.BehinderungenDaten(zaehlerrows).Urs_Anord_Grund_list)
            BEHLocalMain.BehinderungenDaten(zaehlerrows).Urs_Anord_Grund_listtxt = GetCheckTextInCheckedListBox(dlg_Storung.CheckedListBox_BHA_Urs_Anord_Grund_list)
            SetCheckStatusInCheckedListBox(True, dlg_Storung.CheckedList_BHA_Box_Urs_Anord_Verus_list, BEHLocalMain.BehinderungenDaten(zaehlerrows).Urs_Anord_Verus_list)
            BEHLocalMain.BehinderungenDaten(zaehlerrows).Urs_Anord_Verus_listtxt = GetCheckTextInCheckedListBox(dlg_Storung.CheckedList_BHA_Box_Urs_Anord_Verus_list)
            SetCheckStatusInCheckedListBox(True, dlg_Storung.CheckedListBox_BHA_Urs_Anord_Art_list, BEHLocalMain.BehinderungenDaten(zaehlerrows).Urs_Anord_Art_list)
            BEHLocalMain.BehinderungenDaten(zaehlerrows).Urs_Anord_Art_listtxt = GetCheckTextInCheckedListBox(dlg_Storung.CheckedListBox_BHA_Urs_Anord_Art_list)
            SetCheckStatusInCheckedListBox(True, dlg_Storung.CheckedListBox_BHA_Ausw_list, BEHLocalMain.BehinderungenDaten(zaehlerrows).Ausw_list)
            BEHLocalMain.BehinderungenDaten(zaehlerrows).Ausw_listtxt = GetCheckTextInCheckedListBox(dlg_Storung.CheckedListBox_BHA_Ausw_list)

            '' füllen der BTB Objekte der Behinderungen
            BEHLocalMain.BehinderungenDaten(zaehlerrows).BTB = New CentralDataStore.BautagesberichtStruktur(10000) {}
            Dim tempBTB = New CentralDataStore.BautagesberichteStruktur With {.BTB = New CentralDataStore.BautagesberichtStruktur(10000) {}}
            ' The reports linked to this obstruction number are copied one by one into slots 1 to
            ' AnzahlBTB.
            tempBTB = GetBTBsForBHA(BEHLocalMain.BehinderungenDaten(zaehlerrows).Nr)
            For btbindex As Integer = 1 To tempBTB.AnzahlBTB
                BEHLocalMain.BehinderungenDaten(zaehlerrows).BTB(btbindex) = tempBTB.BTB(btbindex)
            Next
            ' This trims the array so its upper bound equals the number of reports. For example, 3
            ' reports leave slots 0 to 3, and no reports leave only slot 0.
            ReDim Preserve BEHLocalMain.BehinderungenDaten(zaehlerrows).BTB(tempBTB.AnzahlBTB)
            BEHLocalMain.BehinderungenDaten(zaehlerrows).AnzahlBTB = tempBTB.AnzahlBTB


            '' füllen der Fotos der Behinderung
            BEHLocalMain.BehinderungenDaten(zaehlerrows).Fotos = CentralDataStore.GetPictureForBHA(BEHLocalMain.BehinderungenDaten(zaehlerrows).Nr)
            ' The photo count is read from the Count field of slot 0 of the returned photo array,
            ' and FlagFotos is true only when that count is above zero.
            BEHLocalMain.BehinderungenDaten(zaehlerrows).FotosCount = BEHLocalMain.BehinderungenDaten(zaehlerrows).Fotos(0).Count
            BEHLocalMain.BehinderungenDaten(zaehlerrows).FlagFotos = BEHLocalMain.BehinderungenDaten(zaehlerrows).FotosCount > 0

            '' füllen der BAP-Vorgänge
            BEHLocalMain.BehinderungenDaten(zaehlerrows).BAP.Vorgange = New CentralDataStore.BauablaufVorgangeStruktur(10000) {}
            ' GetBAPForBHA returns an array whose upper bound equals the number of tasks found, so
            ' Length - 1 is the count. For example, 3 tasks give Length 4 and AnzahlVorgange 3.
            BEHLocalMain.BehinderungenDaten(zaehlerrows).BAP.Vorgange = GetBAPForBHA(BEHLocalMain.BehinderungenDaten(zaehlerrows).Nr)
            BEHLocalMain.BehinderungenDaten(zaehlerrows).BAP.AnzahlVorgange = BEHLocalMain.BehinderungenDaten(zaehlerrows).BAP.Vorgange.Length - 1
            ReDim Preserve BEHLocalMain.BehinderungenDaten(zaehlerrows).BAP.Vorgange(BEHLocalMain.BehinderungenDaten(zaehlerrows).BAP.AnzahlVorgange)

            ' The status label shows the current row and the total, for example "(3/10)".
            ProgressWindow.ProgressBarRun(1, MainWindow.StatusStrip_MainWindow, MainWindow.ToolStripProgressBar_Main, MainWindow.ToolStripStatusLabel_Main, "Lade Störungen...(" + zaehlerrows.ToString + "/" + Dt.Rows.Count.ToString + ")")

        Next

        ' The count equals the number of rows read, because every row takes one slot.
        BEHLocalMain.AnzahlBehinderungen = zaehlerrows
        DA.Dispose()
        DS.Dispose()
        Dt.Dispose()
        TreeView_BHA.Dispose()
        Return BEHLocalMain
    End Function

    ''' <summary>
    ''' Replaces all task links of one obstruction. The existing rows for BHANr are deleted first,
    ''' then one row is inserted for each UID in the semicolon-separated VrgUID. For example,
    ''' "17;23" gives two rows. A value without a semicolon gives one row, and an empty string
    ''' leaves the obstruction with no links.
    ''' </summary>
    Public Shared Sub SaveBHABAP(VrgUID As String, BHANr As String)
        Dim strBefehl As String = "delete from behinderungen_vorgang where ref_bb=?"
        ' The delete runs before any insert, so calling this again with the same list does not
        ' duplicate rows.
        ExecuteBHABAPCommand(strBefehl, BHANr)
        Dim Liste As String() = Split(VrgUID, ";")
        ' Split returns more than one element only when the text contains a semicolon. Otherwise
        ' the single value is handled by the ElseIf branch below.
        If Liste.Length > 1 Then
            For index = 0 To UBound(Liste)
                strBefehl = "insert into behinderungen_vorgang (ref_bb,ref_vorgang) values (?,?)"
                ' The values go through parameters, so apostrophes in a UID need no doubling here.
                ExecuteBHABAPCommand(strBefehl, BHANr, Liste(index))
            Next
        ElseIf VrgUID <> "" Then
            strBefehl = "insert into behinderungen_vorgang (ref_bb,ref_vorgang) values (?,?)"
            ExecuteBHABAPCommand(strBefehl, BHANr, VrgUID)
        End If
    End Sub

    ''' <summary>
    ''' Runs one parameterized command on the shared connection. The values bind to the ?
    ''' placeholders in the order given, since OLE DB parameters are positional and the name "?" is
    ''' not used for matching.
    ''' </summary>
    Private Shared Sub ExecuteBHABAPCommand(sql As String, ParamArray values As String())
        ' The connection is opened only when it was closed, and closed only in that case. A
        ' connection that the caller already had open stays open afterwards.
        Dim wasClosed As Boolean = (dbcon.State = ConnectionState.Closed)
        If wasClosed Then dbcon.Open()
        Try
            Using cmd As New OleDbCommand(sql, dbcon)
                For Each value As String In values
                    cmd.Parameters.AddWithValue("?", value)
                Next
                ' The Finally block below closes a connection this method opened, even when
                ' ExecuteNonQuery throws.
                cmd.ExecuteNonQuery()
            End Using
        Finally
            If wasClosed Then dbcon.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Returns the schedule tasks linked to one obstruction number, taken from the plan loaded in
    ''' CentralDataStore.Bauablauf. Links are read in ref_vorgang order, and each link is matched to
    ''' a loaded task by UID. The result is 1-based with slot 0 unused, and at most 10000 tasks fit.
    ''' </summary>
    Public Shared Function GetBAPForBHA(BHAnr As Integer) As CentralDataStore.BauablaufVorgangeStruktur()
        Dim localVorgaengeListe = New CentralDataStore.BauablaufVorgangeStruktur(10000) {}

        Dim DS = New DataSet
        Dim Dt = New DataTable
        Dim DA = New OleDbDataAdapter
        Dim DR As DataRow
        Dim SQL = "select * from behinderungen_vorgang where ref_bb=" + BHAnr.ToString + " order by ref_vorgang"
        DS.Tables.Add(Dt)
        DA = New OleDbDataAdapter(SQL, dbcon)
        DA.Fill(Dt)
        ' counter is both the number of tasks found so far and the slot the next one goes into.
        Dim counter As Int64 = 0

        For Each DR In Dt.Rows
            counter = counter + 1
            Dim vorguid As Object
            ' ref_vorgang is kept as an Object, so the comparison with p.UID in the lookup below
            ' is late-bound.
            vorguid = DR("ref_vorgang")
            Dim vorgindex As Integer = "-1"
            ' FindIndex returns -1 when no loaded task has this UID.
            vorgindex = Array.FindIndex(CentralDataStore.Bauablauf.Vorgange, Function(p) p.UID = vorguid)
            If vorgindex <> -1 Then
                localVorgaengeListe(counter) = CentralDataStore.Bauablauf.Vorgange(vorgindex)
            Else
                ' The slot is given back when the link has no loaded task, so the result has no
                ' gaps. For example, links to 5, 9 and 12 where 9 is missing put 5 in slot 1 and
                ' 12 in slot 2, with counter ending at 2.
                counter = counter - 1
            End If

        Next
        ' This trims the array so its upper bound is the number of tasks found. With none, only
        ' slot 0 remains.
        ReDim Preserve localVorgaengeListe(counter)

        DA.Dispose()
        DS.Dispose()
        Dt.Dispose()
        Return localVorgaengeListe
    End Function

End Class

' Holds the program's loaded project state in Shared fields and defines the serializable
' structures the rest of the program passes around. The Load methods fill the Bauablauf,
' Behinderungen, Bautagesberichte, Ressourcen and option fields through DataBaseCenter, so every
' form reads the same in-memory copy. There are two call-order rules: GetBHAForBTB scans the
' Behinderungen field and needs LoadBehinderungen first, and LoadBTB falls back to working-time
' defaults that LoadBTBOptions sets. MakeBAPTreeView turns the flat, hierarchy-ordered list of
' Vorgänge into a TreeView and writes each node's path back into its Vorgang. Arrays keep items at
' indexes 1..N, and the per-report lists carry N in element 0.
Imports System.Drawing
Public Class CentralDataStore

    ''' <summary>
    ''' Shared resource catalogue that LoadRessources fills. It returns this same field, so the
    ''' caller's copy shares its arrays and lists with the store.
    ''' </summary>
    Public Shared Ressources As RessourcesStruktur
    Public Shared Bauablauf As BauablaufplanStruktur
    Public Shared Behinderungen As BehinderungenStruktur
    Public Shared Bautagesberichte As BautagesberichteStruktur
    ''' <summary>
    ''' Index order matters here: 0 is blank, 1-4 are person, 5-8 people, 9-12 truck and 13-16
    ''' Trucks. Each group of four runs base, gray, green, red.
    ''' </summary>
    Public Shared ImageListRessourcen As Windows.Forms.ImageList
    ''' <summary>
    ''' Builds the list in a local variable and publishes it only at the end, so the Shared field
    ''' never holds a partly filled list. Calling it again replaces the list with a new instance.
    ''' </summary>
    Public Shared Sub InitCentralImageLists()
        Dim il = New Windows.Forms.ImageList
        il.Images.Clear()
        ' The Add order below fixes the image indexes, so inserting an image shifts every index
        ' after it.
        il.Images.Add(My.Resources.blank)
        il.Images.Add(My.Resources.person)
        il.Images.Add(My.Resources.person_gray)
        il.Images.Add(My.Resources.person_green)
        il.Images.Add(My.Resources.person_red)
        il.Images.Add(My.Resources.people)
        il.Images.Add(My.Resources.people_gray)
        il.Images.Add(My.Resources.people_green)
        il.Images.Add(My.Resources.people_red)
        il.Images.Add(My.Resources.truck)
        il.Images.Add(My.Resources.truck_gray)
        il.Images.Add(My.Resources.truck_green)
        il.Images.Add(My.Resources.truck_red)
        il.Images.Add(My.Resources.Trucks)
        il.Images.Add(My.Resources.Trucks_gray)
        il.Images.Add(My.Resources.Trucks_green)
        il.Images.Add(My.Resources.Trucks_red)
        ' Assigned last, so readers see either the old list or the complete new one.
        ImageListRessourcen = il
    End Sub

    ''' <summary>
    ''' One photo with its file data, full bitmap, thumbnail, print flags and attribute list. Arrays
    ''' of this type come from DataBaseCenter.LoadPictures, with photos at index 1..N.
    ''' </summary>
    <Serializable> Public Structure PictureStrukture
        Public ID As Long
        Public Source As Long
        Public ref_BTB As Long
        ''' <summary>
        ''' LoadBTB reads Fotos(0).Count as the number of photos in the array, so in element 0 this
        ''' field is a count, not a per-photo value.
        ''' </summary>
        Public Count As Long
        Public ImageTyp As Integer
        Public FileName As String
        Public Text As String
        Public DateImage As Date
        Public DateExif As Date
        Public Image As Bitmap
        Public Thumb As Bitmap
        Public Print As PrintFotoStruktur
        ''' <summary>
        ''' Number of valid entries in Attributes; the two are meant to be kept in step.
        ''' </summary>
        Public CountAttributes As Integer
        Public Attributes() As PictureAttributesStruktur
    End Structure
    <Serializable> Public Structure PictureAttributesStruktur
        Public Typ As Integer
        Public RefTyp As Integer
    End Structure
    ''' <summary>
    ''' Three independent flags, one per print output named by the field, that decide where this
    ''' photo is printed.
    ''' </summary>
    <Serializable> Public Structure PrintFotoStruktur
        Public BTB As Boolean
        Public BHA As Boolean
        Public Auswertung As Boolean
    End Structure

    ''' <summary>
    ''' Replaces the Shared Bautagesberichte field with a fresh database load and returns the same
    ''' value. An omitted LoadDatum arrives as the default Date value and is passed on unchanged.
    ''' </summary>
    Public Shared Function LoadBautagesberichte(Optional LoadDatum As Date = Nothing) As BautagesberichteStruktur
        Bautagesberichte = DataBaseCenter.GetBautagesberichte(LoadDatum)

        Return Bautagesberichte
    End Function

    ''' <summary>
    ''' Reloads the Shared Behinderungen field. GetBHAForBTB reads this field, so this must run
    ''' before that method returns current data.
    ''' </summary>
    Public Shared Function LoadBehinderungen() As BehinderungenStruktur
        Behinderungen = DataBaseCenter.GetBehinderungen

        Return Behinderungen
    End Function
    ''' <summary>
    ''' The order is fixed. Trimming Vorgange must come before the tree is built, because the tree
    ''' loop walks 1..AnzahlVorgange. The tree build writes FullPath into each Vorgang before link
    ''' translation runs on the same data.
    ''' </summary>
    Public Shared Sub LoadBauablaufplan()
        Bauablauf = DataBaseCenter.GetBauablauf()
        ' Cuts the array to upper bound AnzahlVorgange, giving index 0 plus one slot per Vorgang.
        ' If the loader returned fewer elements, the array grows with default entries instead.
        ReDim Preserve Bauablauf.Vorgange(Bauablauf.AnzahlVorgange)
        ' The structure is passed by value, but its Vorgange array travels as a reference. The
        ' FullPath values that MakeBAPTreeView writes therefore land in the Shared Bauablauf's own
        ' array.
        Bauablauf.TreeViewBAPAll = MakeBAPTreeView(Bauablauf)
        ' Runs on the Shared data after FullPath has been filled for every Vorgang that got a tree
        ' node.
        CentralBauablauf.TranslateLinksUIDToLinksID(Bauablauf)
    End Sub
    ''' <summary>
    ''' Builds a filtered tree without touching the Shared Bauablauf. The flags go straight to
    ''' DataBaseCenter.GetBauablauf, which does the filtering.
    ''' </summary>
    Public Shared Function LoadBauablaufplanToTreeViewForShowOrActive(ShownVrgOnly As Boolean, ActiveVrgOnly As Boolean) As Windows.Forms.TreeView
        Dim TreeView = New Windows.Forms.TreeView
        ' This local variable shadows the Shared Bauablauf field, so the filtered load and its
        ' FullPath writes stay inside this method.
        Dim Bauablauf = DataBaseCenter.GetBauablauf(ShownVrgOnly, ActiveVrgOnly)
        ReDim Preserve Bauablauf.Vorgange(Bauablauf.AnzahlVorgange)
        TreeView = MakeBAPTreeView(Bauablauf)
        Return TreeView
    End Function

    ''' <summary>
    ''' Builds a TreeView from Vorgänge that are already sorted by their ten level numbers. Each
    ''' Vorgang becomes one node, its depth is the first level whose number changed since the
    ''' previous row, and its FullPath is written back. UIDInText puts the UID in the node text,
    ''' with brackets for summary Vorgänge. ShowName False leaves every node text empty.
    ''' </summary>
    Public Shared Function MakeBAPTreeView(Bauablauf As BauablaufplanStruktur, Optional UIDInText As Boolean = True, Optional ShowName As Boolean = True) As Windows.Forms.TreeView
        ' The Integer level numbers turn into strings on assignment. Comparing them with the "?"
        ' sentinel can then only report a change, never a false match.
        Dim nr1, nr2, nr3, nr4, nr5, nr6, nr7, nr8, nr9, nr10 As String
        ' "?" means nothing has been seen yet at this level. A level set to "?" always counts as
        ' changed for the next row.
        Dim nr1alt As String = "?"
        Dim nr2alt As String = "?"
        Dim nr3alt As String = "?"
        Dim nr4alt As String = "?"
        Dim nr5alt As String = "?"
        Dim nr6alt As String = "?"
        Dim nr7alt As String = "?"
        Dim nr8alt As String = "?"
        Dim nr9alt As String = "?"
        Dim nr10alt As String = "?"

        ' tn(k) is the node most recently created at depth k. A new depth-k node is always added
        ' under tn(k-1).
        Dim tn1 As Windows.Forms.TreeNode = Nothing
        Dim tn2 As Windows.Forms.TreeNode = Nothing
        Dim tn3 As Windows.Forms.TreeNode = Nothing
        Dim tn4 As Windows.Forms.TreeNode = Nothing
        Dim tn5 As Windows.Forms.TreeNode = Nothing
        Dim tn6 As Windows.Forms.TreeNode = Nothing
        Dim tn7 As Windows.Forms.TreeNode = Nothing
        Dim tn8 As Windows.Forms.TreeNode = Nothing
        Dim tn9 As Windows.Forms.TreeNode = Nothing
        Dim tn10 As Windows.Forms.TreeNode = Nothing

        Dim TreeView = New Windows.Forms.TreeView
        ' FullPath joins the node texts with this separator, so a node "15 Decke" under "[12]
        ' Rohbau" gets the FullPath "[12] Rohbau - 15 Decke".
        TreeView.PathSeparator = " - "
        TreeView.Nodes.Clear()

        '' Progress
        ProgressWindow.ProgressBarSettings(True, Bauablauf.AnzahlVorgange, "Lade Bauablauf...", MainWindow.StatusStrip_MainWindow, MainWindow.ToolStripProgressBar_Main, MainWindow.ToolStripStatusLabel_Main)

        ' Vorgänge are 1-based; element 0 is never read. AnzahlVorgange must not exceed the
        ' array's upper bound.
        For a = 1 To Bauablauf.AnzahlVorgange
            nr1 = Bauablauf.Vorgange(a).nr1
            nr2 = Bauablauf.Vorgange(a).nr2
            nr3 = Bauablauf.Vorgange(a).nr3
            nr4 = Bauablauf.Vorgange(a).nr4
            nr5 = Bauablauf.Vorgange(a).nr5
            nr6 = Bauablauf.Vorgange(a).nr6
            nr7 = Bauablauf.Vorgange(a).nr7
            nr8 = Bauablauf.Vorgange(a).nr8
            nr9 = Bauablauf.Vorgange(a).nr9
            nr10 = Bauablauf.Vorgange(a).nr10

            ' Stays empty when ShowName is False, so nodes are created with blank text and blank
            ' FullPath segments.
            Dim name As String = ""

            If ShowName = True Then
                ' A summary Vorgang (Sammel) shows its UID in square brackets, a normal one shows
                ' it bare. Without UIDInText both show only the name.
                If Bauablauf.Vorgange(a).Sammel = False And UIDInText = True Then
                    name = Bauablauf.Vorgange(a).UID.ToString & " " & Bauablauf.Vorgange(a).Name
                ElseIf Bauablauf.Vorgange(a).Sammel = False And UIDInText = False Then
                    name = Bauablauf.Vorgange(a).Name
                ElseIf Bauablauf.Vorgange(a).Sammel = True And UIDInText = True Then
                    name = "[" & Bauablauf.Vorgange(a).UID.ToString & "] " & Bauablauf.Vorgange(a).Name
                ElseIf Bauablauf.Vorgange(a).Sammel = True And UIDInText = False Then
                    name = Bauablauf.Vorgange(a).Name
                End If
            End If
            ' Depth selection, traced: row A (1,0,...) sees nr1alt "?" and becomes a root. Row B
            ' (1,1,...) matches level 1, and nr2alt is "?", so it becomes a child of A. Row C
            ' (1,1,1,...) becomes a child of B. Row D (1,2,...) differs at level 2 and becomes a
            ' sibling of B under A.
            If nr1alt <> nr1 Then
                tn1 = TreeView.Nodes.Add(name)
                ' SelectedNode is the working cursor for setting Tag, Name and FullPath. After the
                ' loop the last created node stays selected in the returned view.
                TreeView.SelectedNode = tn1
                TreeView.SelectedNode.Tag = Bauablauf.Vorgange(a).UID
                ' Name and Tag both carry the UID, so callers can find a node by key through
                ' Nodes.Find or read the UID back from Tag.
                TreeView.SelectedNode.Name = Bauablauf.Vorgange(a).UID
                ' Read after the node is attached, so the path includes every ancestor's text.
                Bauablauf.Vorgange(a).FullPath = TreeView.SelectedNode.FullPath

                nr1alt = nr1
                ' Resetting all deeper levels to "?" means the next row is at most one level
                ' deeper. That is why the parent tn(k-1) used in the branches below has always
                ' been set before it is needed.
                nr2alt = "?"
                nr3alt = "?"
                nr4alt = "?"
                nr5alt = "?"
                nr6alt = "?"
                nr7alt = "?"
                nr8alt = "?"
                nr9alt = "?"
                nr10alt = "?"
            ElseIf nr2alt <> nr2 Then
                ' Re-select the current level-1 node as parent. It is always set, because the very
                ' first row always takes the level-1 branch.
                TreeView.SelectedNode = tn1
                tn2 = TreeView.SelectedNode.Nodes.Add(name)
                TreeView.SelectedNode = tn2
                TreeView.SelectedNode.Tag = Bauablauf.Vorgange(a).UID
                TreeView.SelectedNode.Name = Bauablauf.Vorgange(a).UID
                Bauablauf.Vorgange(a).FullPath = TreeView.SelectedNode.FullPath

                nr2alt = nr2
                nr3alt = "?"
                nr4alt = "?"
                nr5alt = "?"
                nr6alt = "?"
                nr7alt = "?"
                nr8alt = "?"
                nr9alt = "?"
                nr10alt = "?"
            ElseIf nr3alt <> nr3 Then
                ' The same pattern repeats for each deeper level: select the parent tn(k-1), add
                ' the child, record its UID and path, then reset the levels below it.
                TreeView.SelectedNode = tn2
                tn3 = TreeView.SelectedNode.Nodes.Add(name)
                TreeView.SelectedNode = tn3
                TreeView.SelectedNode.Tag = Bauablauf.Vorgange(a).UID
                TreeView.SelectedNode.Name = Bauablauf.Vorgange(a).UID
                Bauablauf.Vorgange(a).FullPath = TreeView.SelectedNode.FullPath

                nr3alt = nr3
                nr4alt = "?"
                nr5alt = "?"
                nr6alt = "?"
                nr7alt = "?"
                nr8alt = "?"
                nr9alt = "?"
                nr10alt = "?"
            ElseIf nr4alt <> nr4 Then
                TreeView.SelectedNode = tn3
                tn4 = TreeView.SelectedNode.Nodes.Add(name)
                TreeView.SelectedNode = tn4
                TreeView.SelectedNode.Tag = Bauablauf.Vorgange(a).UID
                TreeView.SelectedNode.Name = Bauablauf.Vorgange(a).UID
                Bauablauf.Vorgange(a).FullPath = TreeView.SelectedNode.FullPath

                nr4alt = nr4
                nr5alt = "?"
                nr6alt = "?"
                nr7alt = "?"
                nr8alt = "?"
                nr9alt = "?"
                nr10alt = "?"
            ElseIf nr5alt <> nr5 Then
                TreeView.SelectedNode = tn4
                tn5 = TreeView.SelectedNode.Nodes.Add(name)
                TreeView.SelectedNode = tn5
                TreeView.SelectedNode.Tag = Bauablauf.Vorgange(a).UID
                TreeView.SelectedNode.Name = Bauablauf.Vorgange(a).UID
                Bauablauf.Vorgange(a).FullPath = TreeView.SelectedNode.FullPath

                nr5alt = nr5
                nr6alt = "?"
                nr7alt = "?"
                nr8alt = "?"
                nr9alt = "?"
                nr10alt = "?"
            ElseIf nr6alt <> nr6 Then
                TreeView.SelectedNode = tn5
                tn6 = TreeView.SelectedNode.Nodes.Add(name)
                TreeView.SelectedNode = tn6
                TreeView.SelectedNode.Tag = Bauablauf.Vorgange(a).UID
                TreeView.SelectedNode.Name = Bauablauf.Vorgange(a).UID
                Bauablauf.Vorgange(a).FullPath = TreeView.SelectedNode.FullPath

                nr6alt = nr6
                nr7alt = "?"
                nr8alt = "?"
                nr9alt = "?"
                nr10alt = "?"
            ElseIf nr7alt <> nr7 Then
                TreeView.SelectedNode = tn6
                tn7 = TreeView.SelectedNode.Nodes.Add(name)
                TreeView.SelectedNode = tn7
                TreeView.SelectedNode.Tag = Bauablauf.Vorgange(a).UID
                TreeView.SelectedNode.Name = Bauablauf.Vorgange(a).UID
                Bauablauf.Vorgange(a).FullPath = TreeView.SelectedNode.FullPath

                nr7alt = nr7
                nr8alt = "?"
                nr9alt = "?"
                nr10alt = "?"
            ElseIf nr8alt <> nr8 Then
                TreeView.SelectedNode = tn7
                tn8 = TreeView.SelectedNode.Nodes.Add(name)
                TreeView.SelectedNode = tn8
                TreeView.SelectedNode.Tag = Bauablauf.Vorgange(a).UID
                TreeView.SelectedNode.Name = Bauablauf.Vorgange(a).UID
                Bauablauf.Vorgange(a).FullPath = TreeView.SelectedNode.FullPath

                nr8alt = nr8
                nr9alt = "?"
                nr10alt = "?"
            ElseIf nr9alt <> nr9 Then
                TreeView.SelectedNode = tn8
                tn9 = TreeView.SelectedNode.Nodes.Add(name)
                TreeView.SelectedNode = tn9
                TreeView.SelectedNode.Name = Bauablauf.Vorgange(a).UID
                TreeView.SelectedNode.Tag = Bauablauf.Vorgange(a).UID
                Bauablauf.Vorgange(a).FullPath = TreeView.SelectedNode.FullPath

                nr9alt = nr9
                nr10alt = "?"
            ElseIf nr10alt <> nr10 Then
                ' Identical consecutive rows never collapse into one node. Each one lands one
                ' level deeper than the previous row, because of the "?" resets, until level 10 is
                ' reached.
                TreeView.SelectedNode = tn9
                tn10 = TreeView.SelectedNode.Nodes.Add(name)
                TreeView.SelectedNode = tn10
                TreeView.SelectedNode.Tag = Bauablauf.Vorgange(a).UID
                TreeView.SelectedNode.Name = Bauablauf.Vorgange(a).UID
                Bauablauf.Vorgange(a).FullPath = TreeView.SelectedNode.FullPath

                nr10alt = nr10
            End If

            ' Progress 1
            ProgressWindow.ProgressBarRun(1, MainWindow.StatusStrip_MainWindow, MainWindow.ToolStripProgressBar_Main, MainWindow.ToolStripStatusLabel_Main, "")
        Next
        ' The TreeView is returned unattached to any form. The caller decides where it is shown
        ' and who disposes it.
        Return TreeView
    End Function
    ''' <summary>
    ''' Rebuilds the Shared Ressources catalogue: company, personnel and equipment arrays, two trees
    ''' per resource kind, and distinct value lists for the input fields. It returns the Shared
    ''' value itself.
    ''' </summary>
    Public Shared Function LoadRessources() As RessourcesStruktur
        ' Sizes each array to 1001 slots, index 0..1000, before the DataBaseCenter loaders run.
        ReDim Ressources.Personal(1000)
        ReDim Ressources.Gerate(1000)
        ReDim Ressources.Firmen(1000)

        ' Load for user input as lists
        DataBaseCenter.LoadFirmen()

        ' Load for a list only
        DataBaseCenter.LoadPersonalListe()

        ' Load options for lists and treeviews
        Ressources.PersTreeAll = DataBaseCenter.GetRessourcesToTreeView("ressourcen_personal", "kat", "bez", "pers_name", "art", False, False)
        ' Identical to the PersTreeAll call except that the first Boolean is True. The "Aktiv"
        ' tree is the All tree with that one switch flipped.
        Ressources.PersTreeAktiv = DataBaseCenter.GetRessourcesToTreeView("ressourcen_personal", "kat", "bez", "pers_name", "art", True, False)
        ' Each list holds the distinct values of one column of ressourcen_personal, to be offered
        ' as choices in input fields.
        Ressources.PersKat = DataBaseCenter.GetDistinctStringListFromDBByField("ressourcen_personal", "kat", False, Nothing, Nothing)
        Ressources.PersBez = DataBaseCenter.GetDistinctStringListFromDBByField("ressourcen_personal", "bez", False, Nothing, Nothing)
        Ressources.PersName = DataBaseCenter.GetDistinctStringListFromDBByField("ressourcen_personal", "pers_name", False, Nothing, Nothing)

        ' Load for a list only
        DataBaseCenter.LoadGerate()

        ' Load options for lists and treeviews
        Ressources.GerTreeAll = DataBaseCenter.GetRessourcesToTreeView("ressourcen_gerat", "kat", "art", "typ_bez", "art", False, False)
        ' Mirrors the personnel block for ressourcen_gerat. The tree takes columns kat, art and
        ' typ_bez, and the distinct lists below fill GerKat, GerBez and GerTyp from kat, art and
        ' typ_bez.
        Ressources.GerTreeAktiv = DataBaseCenter.GetRessourcesToTreeView("ressourcen_gerat", "kat", "art", "typ_bez", "art", True, False)
        Ressources.GerKat = DataBaseCenter.GetDistinctStringListFromDBByField("ressourcen_gerat", "kat", False, Nothing, Nothing)
        Ressources.GerBez = DataBaseCenter.GetDistinctStringListFromDBByField("ressourcen_gerat", "art", False, Nothing, Nothing)
        Ressources.GerTyp = DataBaseCenter.GetDistinctStringListFromDBByField("ressourcen_gerat", "typ_bez", False, Nothing, Nothing)
        Return Ressources
    End Function
    ''' <summary>
    ''' Builds one daily report from the database. Header fields come from the bautagesbericht row
    ''' whose nr equals BTBID; the sub-lists come from the Get...ForBTB helpers. BTBnr is stored as
    ''' given and is not used in any query. LoadPic False skips photo loading.
    ''' </summary>
    Public Shared Function LoadBTB(BTBID As Integer, BTBnr As Integer, Optional LoadPic As Boolean = True) As BautagesberichtStruktur
        Dim BTB = New BautagesberichtStruktur
        Dim sql As String = Nothing

        ' BTBID is an Integer, so the concatenated query can only contain digits after "nr=". The
        ' same query text is passed to every field read below.
        sql = "select * from bautagesbericht where nr=" & BTBID.ToString
        BTB.ID = BTBID
        BTB.Nr = BTBnr
        BTB.Datum = CDate(DataBaseCenter.GetSingleDBFieldValue(sql, "datum", False))
        BTB.Bearbeiter = CStr(DataBaseCenter.GetSingleDBFieldValue(sql, "verfasser", False))
        ' Distinct authors across all reports, not just this one, kept with the report as a pick
        ' list.
        BTB.BearbeiterList = DataBaseCenter.GetDistinctStringListFromDBByField("bautagesbericht", "verfasser", False, Nothing, Nothing)
        ' The IsDate check decides whether anything is assigned. If the value is not a date,
        ' BstZeitVon keeps the default Date value. The fallback argument is the working-time
        ' default, so LoadBTBOptions must have run first.
        If IsDate(DataBaseCenter.GetSingleDBFieldValue(sql, "beginn_arbeiten", CentralDataStore.OptionsBTB.Arbeitszeit.StdAZ_von)) Then
            BTB.BstZeitVon = CDate(DataBaseCenter.GetSingleDBFieldValue(sql, "beginn_arbeiten", CentralDataStore.OptionsBTB.Arbeitszeit.StdAZ_von))
        End If
        If IsDate(DataBaseCenter.GetSingleDBFieldValue(sql, "ende_arbeiten", CentralDataStore.OptionsBTB.Arbeitszeit.StdAZ_von)) Then
            BTB.BstZeitBis = CDate(DataBaseCenter.GetSingleDBFieldValue(sql, "ende_arbeiten", CentralDataStore.OptionsBTB.Arbeitszeit.StdAZ_bis))
        End If
        ' Temperatures and wind are kept as strings with an empty fallback, so a missing value
        ' stays blank instead of becoming zero.
        BTB.Temp_min = CStr(DataBaseCenter.GetSingleDBFieldValue(sql, "mintemp", ""))
        BTB.Temp_max = CStr(DataBaseCenter.GetSingleDBFieldValue(sql, "maxtemp", ""))
        BTB.TempBauteil = CStr(DataBaseCenter.GetSingleDBFieldValue(sql, "bauteiltemp", ""))
        BTB.WindV = CStr(DataBaseCenter.GetSingleDBFieldValue(sql, "windgeschw", ""))
        ' The wind unit falls back to "km/h" when the value is missing.
        BTB.WindE = CStr(DataBaseCenter.GetSingleDBFieldValue(sql, "windeinheit", "km/h"))
        BTB.SonstWitt = CStr(DataBaseCenter.GetSingleDBFieldValue(sql, "witterung", False))
        ' Distinct weather texts over all reports, used as a choice list.
        BTB.SonstWittKats = DataBaseCenter.GetDistinctStringListFromDBByField("bautagesbericht", "witterung", False, Nothing, Nothing)
        BTB.FlagRegen = CBool(DataBaseCenter.GetSingleDBFieldValue(sql, "regen", False))
        BTB.FlagSonne = CBool(DataBaseCenter.GetSingleDBFieldValue(sql, "sonne", False))
        BTB.FlagWind = CBool(DataBaseCenter.GetSingleDBFieldValue(sql, "wind", False))
        BTB.FlagSchnee = CBool(DataBaseCenter.GetSingleDBFieldValue(sql, "schnee", False))
        BTB.FlagFrost = CBool(DataBaseCenter.GetSingleDBFieldValue(sql, "frost", False))

        ' Each list section follows one pattern. The helper's array carries its item count in
        ' element 0, and ReDim Preserve cuts the array to that count. Example: a returned array of
        ' 1001 elements with Personal(0).Count = 3 ends as four elements, 0..3, with items at
        ' 1..3.
        ReDim BTB.Personal(1000)
        BTB.Personal = GetPersonalForBTB(BTBID)
        ' If the helper returns an empty array or Nothing, reading element 0 raises an exception;
        ' the helper has to deliver at least element 0.
        BTB.PersonalCount = BTB.Personal(0).Count
        ReDim Preserve BTB.Personal(BTB.PersonalCount)

        ReDim BTB.Gerate(1000)
        BTB.Gerate = GetGerateForBTB(BTBID)
        BTB.GerateCount = BTB.Gerate(0).Count
        ReDim Preserve BTB.Gerate(BTB.GerateCount)

        ReDim BTB.Bauleistung(1000)
        BTB.Bauleistung = GetBauleistungForBTB(BTBID)
        BTB.BauleistungCount = BTB.Bauleistung(0).Count
        ReDim Preserve BTB.Bauleistung(BTB.BauleistungCount)

        ReDim BTB.Remarks(1000)
        BTB.Remarks = GetRemarksInternForBTB(BTBID, "remarks")
        ' Count is a Long in RemarksInternStruktur, hence CInt. A count above Integer range would
        ' overflow here.
        BTB.RemarksCount = CInt(BTB.Remarks(0).Count)
        ReDim Preserve BTB.Remarks(BTB.RemarksCount)

        ReDim BTB.Intern(1000)
        ' Same loader as Remarks, selected by the table name "intern" instead of "remarks".
        BTB.Intern = GetRemarksInternForBTB(BTBID, "intern")
        BTB.InternCount = CInt(BTB.Intern(0).Count)
        ReDim Preserve BTB.Intern(BTB.InternCount)

        ' With LoadPic False the photos stay as 1001 default entries and FotosCount stays 0.
        ' Callers must go by FotosCount, not by the array length.
        ReDim BTB.Fotos(1000)
        If LoadPic = True Then
            BTB.Fotos = GetPictureForBTB(BTBID)
            BTB.FotosCount = CInt(BTB.Fotos(0).Count)
            ReDim Preserve BTB.Fotos(BTB.FotosCount)
        End If


        Return BTB
    End Function

    ''' <summary>
    ''' Returns the photo array for a daily report, in the element-0-count layout that LoadBTB
    ''' expects.
    ''' </summary>
    Public Shared Function GetPictureForBTB(BTBID As Integer) As PictureStrukture()
        Dim Pictures(100) As PictureStrukture


        Pictures = DataBaseCenter.LoadPictures(BTBID, 1, False)

        Return Pictures
    End Function
    ''' <summary>
    ''' Same loader as GetPictureForBTB; only the second argument to LoadPictures differs (3 instead
    ''' of 1).
    ''' </summary>
    Public Shared Function GetPictureForBHA(BHAID As Integer) As PictureStrukture()
        Dim Pictures(100) As PictureStrukture


        Pictures = DataBaseCenter.LoadPictures(BHAID, 3, False)

        Return Pictures
    End Function
    ''' <summary>
    ''' TableName picks which remark table is read. LoadBTB passes "remarks" or "intern".
    ''' </summary>
    Public Shared Function GetRemarksInternForBTB(BTBID As Integer, TableName As String) As RemarksInternStruktur()
        Dim Remarks(100) As RemarksInternStruktur

        Remarks = DataBaseCenter.LoadRemarksInternForBTB(BTBID, TableName)

        Return Remarks
    End Function
    ''' <summary>
    ''' Wrappers that return DataBaseCenter's array as is. Element 0 carries the count that LoadBTB
    ''' uses to trim.
    ''' </summary>
    Public Shared Function GetBauleistungForBTB(BTBID As Integer) As BauleistungStruktur()
        Dim Bauleistung(100) As BauleistungStruktur

        Bauleistung = DataBaseCenter.LoadBauleistungForBTB(BTBID)

        Return Bauleistung
    End Function
    Public Shared Function GetGerateForBTB(BTBID As Integer) As GerateStruktur()
        Dim Gerate(100) As GerateStruktur

        Gerate = DataBaseCenter.LoadGerateForBTB(BTBID)

        Return Gerate
    End Function
    Public Shared Function GetPersonalForBTB(BTBID As Integer) As PersonalStruktur()
        Dim Personal(100) As PersonalStruktur

        Personal = DataBaseCenter.LoadPersonalForBTB(BTBID)

        Return Personal
    End Function
    ''' <summary>
    ''' Loads the project input switches, the working-time defaults, the backup settings and the
    ''' print options for three print outputs into the Shared option structures, then calls the
    ''' backup check. It must run before LoadBTB, which uses the working-time defaults as fallbacks.
    ''' </summary>
    Public Shared Sub LoadBTBOptions()
        ' Every read below sends this query with one column name. The third argument is the
        ' fallback value handed to GetSingleDBFieldValue.
        Dim sql = "select * from projekt"

        ' Report options for new BTB
        ' For BTB_Opt 
        CentralDataStore.OptionsBTB.UserInput.StorungOnOff = CBool(DataBaseCenter.GetSingleDBFieldValue(sql, "tab_behinderung", False))
        ' BAPOnOff and Lst_BAP are both read from leistung_vrg_zuordnung, so they hold the same
        ' value after this load.
        CentralDataStore.OptionsBTB.UserInput.BAPOnOff = CBool(DataBaseCenter.GetSingleDBFieldValue(sql, "leistung_vrg_zuordnung", False))
        CentralDataStore.OptionsBTB.UserInput.PersonalOnOFF = CBool(DataBaseCenter.GetSingleDBFieldValue(sql, "tab_personal", False))
        CentralDataStore.OptionsBTB.UserInput.GerateOnOFF = CBool(DataBaseCenter.GetSingleDBFieldValue(sql, "tab_gerate", False))
        CentralDataStore.OptionsBTB.UserInput.LeistungOnOFF = CBool(DataBaseCenter.GetSingleDBFieldValue(sql, "tab_leistungen", False))
        CentralDataStore.OptionsBTB.UserInput.RemarksOnOFF = CBool(DataBaseCenter.GetSingleDBFieldValue(sql, "tab_sonstiges", False))
        CentralDataStore.OptionsBTB.UserInput.InternOnOFF = CBool(DataBaseCenter.GetSingleDBFieldValue(sql, "tab_interne", False))
        CentralDataStore.OptionsBTB.UserInput.FotoOnOFF = CBool(DataBaseCenter.GetSingleDBFieldValue(sql, "tab_fotodoku", False))
        CentralDataStore.OptionsBTB.UserInput.Lst_Typ = CBool(DataBaseCenter.GetSingleDBFieldValue(sql, "Eigen_NUN", False))
        CentralDataStore.OptionsBTB.UserInput.Lst_Art = CBool(DataBaseCenter.GetSingleDBFieldValue(sql, "leistungskat", False))
        CentralDataStore.OptionsBTB.UserInput.Lst_BAP = CBool(DataBaseCenter.GetSingleDBFieldValue(sql, "leistung_vrg_zuordnung", False))
        CentralDataStore.OptionsBTB.UserInput.AutoText = CBool(DataBaseCenter.GetSingleDBFieldValue(sql, "autotext", False))
        CentralDataStore.OptionsBTB.UserInput.Lst_Ress = CBool(DataBaseCenter.GetSingleDBFieldValue(sql, "BTB_Pers", False))
        ' A string setting, unlike its Boolean neighbours, so its fallback False is turned into
        ' text by CStr.
        CentralDataStore.OptionsBTB.UserInput.Lst_HelpTxt = CStr(DataBaseCenter.GetSingleDBFieldValue(sql, "hilfstexte", False))
        ' The photo size setting is converted with CInt; a non-numeric value in foto_size would
        ' fail here.
        CentralDataStore.OptionsBTB.UserInput.ImageResolution = CInt(DataBaseCenter.GetSingleDBFieldValue(sql, "foto_size", False))

        CentralDataStore.OptionsBTB.UserInput.FotoAttributes = CBool(DataBaseCenter.GetSingleDBFieldValue(sql, "image_text", False))

        ' Starting number for report numbering, read from btb_nr.
        CentralDataStore.OptionsBTB.UserInput.BTBStartNumber = CInt(DataBaseCenter.GetSingleDBFieldValue(sql, "btb_nr", False))

        ' The fallbacks are time strings. When they apply, CDate yields a Date whose date part is
        ' the minimum date and only the time of day carries meaning. StdAZ_max is a plain Integer
        ' with fallback 10.
        CentralDataStore.OptionsBTB.Arbeitszeit.StdAZ_von = CDate(DataBaseCenter.GetSingleDBFieldValue(sql, "bsz_von", "06:00"))
        CentralDataStore.OptionsBTB.Arbeitszeit.StdAZ_bis = CDate(DataBaseCenter.GetSingleDBFieldValue(sql, "bsz_bis", "17:00"))
        CentralDataStore.OptionsBTB.Arbeitszeit.StdAZ_Pause = CDate(DataBaseCenter.GetSingleDBFieldValue(sql, "bsz_pause", "01:00"))
        CentralDataStore.OptionsBTB.Arbeitszeit.StdAZ_max = CInt(DataBaseCenter.GetSingleDBFieldValue(sql, "azmax_dauer", 10))

        ' Fills the Shared category arrays from the remarks_kat and intern_kat tables using the
        ' kat and id columns. RemarksListCount and InternListCount are not set by this method.
        DataBaseCenter.LoadDataWithTagToList(CentralDataStore.OptionsBTB.RemarksIntern.RemarksList, "remarks_kat", "kat", "id")
        DataBaseCenter.LoadDataWithTagToList(CentralDataStore.OptionsBTB.RemarksIntern.InternList, "intern_kat", "kat", "id")

        '' Backup data
        CentralDataStore.ProjectData.Backup.Aktiv = CBool(DataBaseCenter.GetSingleDBFieldValue(sql, "autobackup_aktiv", False))
        ' Backup settings are read from the same projekt row. The string fields fall back to
        ' "täglich", "1 Woche" and an empty directory.
        CentralDataStore.ProjectData.Backup.Msg = CBool(DataBaseCenter.GetSingleDBFieldValue(sql, "autobackup_msg", False))
        CentralDataStore.ProjectData.Backup.Method = CStr(DataBaseCenter.GetSingleDBFieldValue(sql, "autobackup_mode", "täglich"))
        CentralDataStore.ProjectData.Backup.DeleteBackup = CBool(DataBaseCenter.GetSingleDBFieldValue(sql, "delete_backup", False))
        CentralDataStore.ProjectData.Backup.DeleteMode = CStr(DataBaseCenter.GetSingleDBFieldValue(sql, "delete_backup_alter", "1 Woche"))
        CentralDataStore.ProjectData.Backup.Directroy = CStr(DataBaseCenter.GetSingleDBFieldValue(sql, "dir_backup", ""))
        ' History replaces the 101 by 101 array declared in Backup. The backup check that follows
        ' runs only after all Backup fields above are set.
        CentralDataStore.ProjectData.Backup.History = DataBaseCenter.LoadDataTo2DimList("autobackup", "datum", "Dir")

        ' Check for backup
        dlg_Sicherung.CheckForBackup()

        ' Report options for printing
        ' For BTB print 
        sql = "select * from druckoptionen"
        ' From here the reads use druckoptionen. Most switches fall back to True, so a missing
        ' column means the section is printed.
        CentralDataStore.OptionsBTB.PrintBTB.Personal = CBool(DataBaseCenter.GetSingleDBFieldValue(sql, "personal", True))
        CentralDataStore.OptionsBTB.PrintBTB.PersFirma = CBool(DataBaseCenter.GetSingleDBFieldValue(sql, "pers_firma", True))
        CentralDataStore.OptionsBTB.PrintBTB.PersKat = CBool(DataBaseCenter.GetSingleDBFieldValue(sql, "pers_kat", True))
        ' PersName is read from column pers_bez2.
        CentralDataStore.OptionsBTB.PrintBTB.PersName = CBool(DataBaseCenter.GetSingleDBFieldValue(sql, "pers_bez2", True))
        CentralDataStore.OptionsBTB.PrintBTB.PersZeit = CBool(DataBaseCenter.GetSingleDBFieldValue(sql, "pers_az", True))

        CentralDataStore.OptionsBTB.PrintBTB.Gerate = CBool(DataBaseCenter.GetSingleDBFieldValue(sql, "gerate", True))
        CentralDataStore.OptionsBTB.PrintBTB.GerFirma = CBool(DataBaseCenter.GetSingleDBFieldValue(sql, "ger_firma", True))
        CentralDataStore.OptionsBTB.PrintBTB.GerKat = CBool(DataBaseCenter.GetSingleDBFieldValue(sql, "ger_kat", True))
        CentralDataStore.OptionsBTB.PrintBTB.GerName = CBool(DataBaseCenter.GetSingleDBFieldValue(sql, "ger_typ", True))
        CentralDataStore.OptionsBTB.PrintBTB.GerZeit = CBool(DataBaseCenter.GetSingleDBFieldValue(sql, "ger_gz", True))

        CentralDataStore.OptionsBTB.PrintBTB.Bauleistung = CBool(DataBaseCenter.GetSingleDBFieldValue(sql, "vertragsleistungen", True))
        ' Headings for contract and extra work, with German fallback texts used in the printed
        ' report.
        CentralDataStore.OptionsBTB.PrintBTB.LstBezVertrag = CStr(DataBaseCenter.GetSingleDBFieldValue(sql, "txt_btb_vertrag", "Vertragsleistung"))
        CentralDataStore.OptionsBTB.PrintBTB.LstBezNachtrag = CStr(DataBaseCenter.GetSingleDBFieldValue(sql, "txt_btb_nachtrag", "Außervertragliche Leistung"))
        ' Among the BTB print switches, LstBAP, BHAUrsAusw, BHARess and Lst_BAPPfad fall back to
        ' False.
        CentralDataStore.OptionsBTB.PrintBTB.LstBAP = CBool(DataBaseCenter.GetSingleDBFieldValue(sql, "vrg_leistungV", False))
        CentralDataStore.OptionsBTB.PrintBTB.BHA = CBool(DataBaseCenter.GetSingleDBFieldValue(sql, "behinderungen", True))
        CentralDataStore.OptionsBTB.PrintBTB.BHABez = CBool(DataBaseCenter.GetSingleDBFieldValue(sql, "bb_text", True))
        CentralDataStore.OptionsBTB.PrintBTB.BHAUrsAusw = CBool(DataBaseCenter.GetSingleDBFieldValue(sql, "bb_remarks", False))
        CentralDataStore.OptionsBTB.PrintBTB.BHARess = CBool(DataBaseCenter.GetSingleDBFieldValue(sql, "bb_ress", False))

        CentralDataStore.OptionsBTB.PrintBTB.Remarks = CBool(DataBaseCenter.GetSingleDBFieldValue(sql, "sonstiges", True))

        CentralDataStore.OptionsBTB.PrintBTB.Fotos = CBool(DataBaseCenter.GetSingleDBFieldValue(sql, "fotos", True))
        CentralDataStore.OptionsBTB.PrintBTB.Fotos_Txt = CBool(DataBaseCenter.GetSingleDBFieldValue(sql, "foto_txt", True))
        CentralDataStore.OptionsBTB.PrintBTB.Fotos_Attr = CBool(DataBaseCenter.GetSingleDBFieldValue(sql, "foto_attr", True))
        CentralDataStore.OptionsBTB.PrintBTB.Fotos_Prop = CBool(DataBaseCenter.GetSingleDBFieldValue(sql, "foto_prop", True))

        ' Free text for the printed report, empty by default.
        CentralDataStore.OptionsBTB.PrintBTB.StaticText = CStr(DataBaseCenter.GetSingleDBFieldValue(sql, "stat_txt", ""))

        CentralDataStore.OptionsBTB.PrintBTB.LstFirma = CBool(DataBaseCenter.GetSingleDBFieldValue(sql, "lst_firma", True))
        CentralDataStore.OptionsBTB.PrintBTB.Lst_BAPPfad = CBool(DataBaseCenter.GetSingleDBFieldValue(sql, "leistung_vrg_zuordnung_pfad", False))

        ' Report options for printing
        ' For BB print 
        sql = "select * from druckoptionen_bb"
        ' The Behinderung print options come from druckoptionen_bb, whose column names differ.
        ' Here PersKat is read from pers_bez2 and PersName from pers_name.
        CentralDataStore.OptionsBTB.PrintBHA.Personal = CBool(DataBaseCenter.GetSingleDBFieldValue(sql, "pers", True))
        CentralDataStore.OptionsBTB.PrintBHA.PersFirma = CBool(DataBaseCenter.GetSingleDBFieldValue(sql, "pers_firma", True))
        CentralDataStore.OptionsBTB.PrintBHA.PersKat = CBool(DataBaseCenter.GetSingleDBFieldValue(sql, "pers_bez2", True))
        CentralDataStore.OptionsBTB.PrintBHA.PersName = CBool(DataBaseCenter.GetSingleDBFieldValue(sql, "pers_name", True))
        CentralDataStore.OptionsBTB.PrintBHA.PersZeit = CBool(DataBaseCenter.GetSingleDBFieldValue(sql, "pers_zeit", True))

        CentralDataStore.OptionsBTB.PrintBHA.Gerate = CBool(DataBaseCenter.GetSingleDBFieldValue(sql, "ger", True))
        CentralDataStore.OptionsBTB.PrintBHA.GerFirma = CBool(DataBaseCenter.GetSingleDBFieldValue(sql, "ger_firma", True))
        CentralDataStore.OptionsBTB.PrintBHA.GerKat = CBool(DataBaseCenter.GetSingleDBFieldValue(sql, "ger_kat", True))
        CentralDataStore.OptionsBTB.PrintBHA.GerTyp = CBool(DataBaseCenter.GetSingleDBFieldValue(sql, "ger_typ", True))
        CentralDataStore.OptionsBTB.PrintBHA.GerZeit = CBool(DataBaseCenter.GetSingleDBFieldValue(sql, "ger_zeit", True))

        ' The photo switches for this output come from the bilder_* columns.
        CentralDataStore.OptionsBTB.PrintBHA.Fotos = CBool(DataBaseCenter.GetSingleDBFieldValue(sql, "bilder", True))
        CentralDataStore.OptionsBTB.PrintBHA.Fotos_Attr = CBool(DataBaseCenter.GetSingleDBFieldValue(sql, "bilder_attr", True))
        CentralDataStore.OptionsBTB.PrintBHA.Fotos_Prop = CBool(DataBaseCenter.GetSingleDBFieldValue(sql, "bilder_prop", True))
        CentralDataStore.OptionsBTB.PrintBHA.Fotos_Txt = CBool(DataBaseCenter.GetSingleDBFieldValue(sql, "bilder_txt", True))

        CentralDataStore.OptionsBTB.PrintBHA.Leistungen = CBool(DataBaseCenter.GetSingleDBFieldValue(sql, "leistungen", True))

        ' Report options for printing
        ' For Fotodoku print 
        sql = "select * from druckoptionen_doku"
        ' The photo documentation output has only these three switches, all defaulting to True.
        CentralDataStore.OptionsBTB.PrintFotoDoku.Fotos_Txt = CBool(DataBaseCenter.GetSingleDBFieldValue(sql, "bilder_txt", True))
        CentralDataStore.OptionsBTB.PrintFotoDoku.Fotos_Attr = CBool(DataBaseCenter.GetSingleDBFieldValue(sql, "bilder_attr", True))
        CentralDataStore.OptionsBTB.PrintFotoDoku.Fotos_Prop = CBool(DataBaseCenter.GetSingleDBFieldValue(sql, "bilder_prop", True))


    End Sub
    ''' <summary>
    ''' Loads general project settings through DataBaseCenter, then the project logo and the
    ''' Leistungswörter list into ProjectData.
    ''' </summary>
    Public Shared Sub LoadProjectOptions()
        Dim sql = "select * from projekt"

        ' Called for its effect only; nothing is assigned from it here.
        DataBaseCenter.GetProjectOptions()

        ' Project logo
        Dim pic As Windows.Forms.PictureBox = DataBaseCenter.GetImageFromDatabase(sql, "logo")
        ' The Image reference is taken from the temporary PictureBox before the box is disposed.
        ' Logo becomes Nothing when the database holds no image.
        If pic.Image IsNot Nothing Then
            CentralDataStore.ProjectData.Logo = pic.Image
        Else
            CentralDataStore.ProjectData.Logo = Nothing
        End If
        ' Only the temporary PictureBox is disposed here; the Image reference was copied to Logo
        ' beforehand.
        pic.Dispose()

        ' Word list held in ProjectData for later lookup by other code.
        CentralDataStore.ProjectData.Leistungswörter = DataBaseCenter.LoadLeistungsWords()
    End Sub
    ''' <summary>
    ''' Collects every Behinderung in the Shared store that references the daily report BTBRef. Each
    ''' hit is a copy whose BTB array is cut down to the one matching report at index 1. Example:
    ''' BHA 1 references reports 4 and 7, BHA 2 references 7; BTBRef 7 gives Anzahl 2, with BHA(1)
    ''' from BHA 1 and BHA(2) from BHA 2.
    ''' </summary>
    Public Shared Function GetBHAForBTB(BTBRef As Integer) As BehinderungenBasisStruktur()
        Dim BHA() As BehinderungenBasisStruktur = Nothing
        ' The initial 10001 slots are shrunk to one item on the first match, because the loop
        ' resizes to Anzahl on every hit.
        ReDim BHA(10000)
        Dim Anzahl As Integer = 0

        For a = 1 To Behinderungen.AnzahlBehinderungen
            ' A Behinderung that lists the same report twice produces two result entries, one per
            ' matching reference.
            For b = 1 To Behinderungen.BehinderungenDaten(a).AnzahlBTB
                If Behinderungen.BehinderungenDaten(a).BTB(b).ID = BTBRef Then
                    Anzahl = Anzahl + 1
                    ' Grows the result by one per hit, so its upper bound always equals Anzahl and
                    ' items sit at 1..Anzahl.
                    ReDim Preserve BHA(Anzahl)
                    ' Copying the structure copies the reference to its BTB array, so source and
                    ' copy share that array until the next line.
                    BHA(Anzahl) = Behinderungen.BehinderungenDaten(a)
                    ' ReDim Preserve gives the copy a new two-element array. The source
                    ' Behinderung keeps its full BTB list, and the copy keeps the old elements 0
                    ' and 1 until BTB(1) is overwritten. AnzahlBTB in the copy still holds the
                    ' source count, while the copy's BTB array holds only indexes 0 and 1.
                    ReDim Preserve BHA(Anzahl).BTB(1)
                    BHA(Anzahl).BTB(1) = Behinderungen.BehinderungenDaten(a).BTB(b)
                End If
            Next
        Next

        ' With no match the result is set to Nothing. The ReDim Preserve below then creates a new
        ' one-element array. Callers therefore receive an array with upper bound 0, not Nothing,
        ' and should test the upper bound.
        If Anzahl = 0 Then
            BHA = Nothing
        End If
        ReDim Preserve BHA(Anzahl)

        Return BHA
    End Function
    ''' <summary>
    ''' All nested option structures hold only Shared fields. They are read and written through the
    ''' type name as global settings, and an instance carries no data, so Serializable does not
    ''' capture them.
    ''' </summary>
    <Serializable> Public Structure OptionsBTB

        ' Daten für Benutzereingabe live zum speichern vorhalten
        <Serializable> Structure UserInput
            ''' <summary>
            ''' Switches loaded from the projekt table by LoadBTBOptions that control which parts of
            ''' report input are offered.
            ''' </summary>
            Public Shared BAPOnOff As Boolean
            Public Shared StorungOnOff As Boolean
            Public Shared PersonalOnOFF As Boolean
            Public Shared GerateOnOFF As Boolean
            Public Shared LeistungOnOFF As Boolean
            Public Shared RemarksOnOFF As Boolean
            Public Shared InternOnOFF As Boolean
            Public Shared FotoOnOFF As Boolean
            Public Shared FotoAttributes As Boolean
            Public Shared Lst_Typ As Boolean
            Public Shared Lst_Art As Boolean
            Public Shared Lst_BAP As Boolean
            Public Shared AutoText As Boolean
            Public Shared Lst_Ress As Boolean
            Public Shared Lst_HelpTxt As String
            Public Shared ImageResolution As Integer
            Public Shared BTBStartNumber As Integer
        End Structure
        ' Daten Arbeitszeit Planung
        <Serializable> Structure Arbeitszeit
            ''' <summary>
            ''' Working-time defaults. LoadBTB passes StdAZ_von and StdAZ_bis as fallbacks when
            ''' reading a report's work times.
            ''' </summary>
            Public Shared StdAZ_von As Date
            Public Shared StdAZ_bis As Date
            Public Shared StdAZ_Pause As Date
            Public Shared StdAZ_max As Integer
        End Structure

        ' Daten zur Anzeige in Form als Vorgabe
        <Serializable> Structure RemarksIntern
            ''' <summary>
            ''' Fixed 101-slot category lists filled by LoadDataWithTagToList. The separate Count
            ''' fields are not maintained by the loading code shown here.
            ''' </summary>
            Public Shared RemarksList(100) As RemarksInternKatStruktur
            Public Shared RemarksListCount As Integer
            Public Shared InternList(100) As RemarksInternKatStruktur
            Public Shared InternListCount As Integer
        End Structure

        ' Daten für Drucken von BTB
        <Serializable> Structure PrintBTB
            ''' <summary>
            ''' Section and column switches for the daily report print, loaded from druckoptionen.
            ''' </summary>
            Public Shared Personal As Boolean
            Public Shared Gerate As Boolean
            Public Shared Bauleistung As Boolean
            Public Shared BHA As Boolean
            Public Shared Remarks As Boolean
            Public Shared PersFirma As Boolean
            Public Shared PersKat As Boolean
            Public Shared PersName As Boolean
            Public Shared PersZeit As Boolean
            Public Shared GerFirma As Boolean
            Public Shared GerKat As Boolean
            Public Shared GerName As Boolean
            Public Shared GerZeit As Boolean
            Public Shared LstBezVertrag As String
            Public Shared LstBezNachtrag As String
            Public Shared LstBAP As Boolean
            Public Shared Lst_BAPPfad As Boolean
            Public Shared LstFirma As Boolean
            Public Shared Fotos As Boolean
            Public Shared Fotos_Txt As Boolean
            Public Shared Fotos_Attr As Boolean
            Public Shared Fotos_Prop As Boolean
            Public Shared BHABez As Boolean
            Public Shared BHAUrsAusw As Boolean
            Public Shared BHARess As Boolean
            Public Shared StaticText As String
        End Structure
        ' Daten für Drucken von Fotodoku
        <Serializable> Structure PrintFotoDoku
            Public Shared Fotos_Txt As Boolean
            Public Shared Fotos_Attr As Boolean
            Public Shared Fotos_Prop As Boolean
        End Structure

        ' Daten für Drucken von BHA
        <Serializable> Structure PrintBHA
            ''' <summary>
            ''' Switches for the Behinderung print, loaded from druckoptionen_bb.
            ''' </summary>
            Public Shared Personal As Boolean
            Public Shared Gerate As Boolean
            Public Shared BAP As Boolean
            Public Shared Leistungen As Boolean
            Public Shared PersFirma As Boolean
            Public Shared PersKat As Boolean
            Public Shared PersName As Boolean
            Public Shared PersZeit As Boolean
            Public Shared GerKat As Boolean
            Public Shared GerFirma As Boolean
            Public Shared GerTyp As Boolean
            Public Shared GerZeit As Boolean
            Public Shared Fotos As Boolean
            Public Shared Fotos_Txt As Boolean
            Public Shared Fotos_Attr As Boolean
            Public Shared Fotos_Prop As Boolean
        End Structure
    End Structure

    ''' <summary>
    ''' Process-wide program status held in Shared fields; no instance of this structure carries
    ''' data.
    ''' </summary>
    <Serializable> Public Structure SoftwareStatus
        Public Shared SerialNumberString As String
        Public Shared FormerSerialNumber As String
        Public Shared SerialNumberHex() As Byte
        Public Shared ValidSerialNumber As Boolean
        Public Shared FoundDongle As Boolean
        Public Shared DemoRun As Boolean
        Public Shared DemoText As String
        Public Shared Version As String
        Public Shared NumOfRuns As Integer
    End Structure

    ''' <summary>
    ''' Resource catalogue returned by LoadRessources. The tree fields are typed Object and hold
    ''' whatever GetRessourcesToTreeView returns. The arrays are sized 1001 before loading.
    ''' </summary>
    <Serializable> Public Structure RessourcesStruktur
        Public AnzahlPers As Integer
        Public AnzahlGer As Integer
        Public AnzahlFirmen As Integer
        Public Firmen() As FirmenStruktur
        Public PersTreeAll As Object
        Public PersTreeAktiv As Object
        Public Personal() As PersonalStruktur
        Public PersKat As List(Of String)
        Public PersBez As List(Of String)
        Public PersName As List(Of String)
        Public GerTreeAll As Object
        Public GerTreeAktiv As Object
        Public Gerate() As GerateStruktur
        Public GerKat As List(Of String)
        Public GerBez As List(Of String)
        Public GerTyp As List(Of String)
    End Structure
    ''' <summary>
    ''' One company together with flags about its use in personnel and equipment lists and reports.
    ''' </summary>
    <Serializable> Public Structure FirmenStruktur
        Public UID As Integer
        Public Name As String
        Public PersInList As Boolean
        Public GerInList As Boolean
        Public PersInBTB As Boolean
        Public GerInBTB As Boolean
        Public ActiveInPers As Boolean
        Public ActiveInGer As Boolean
    End Structure
    ''' <summary>
    ''' One personnel row for catalogue or report use. In arrays returned for a report, element 0's
    ''' Count holds the number of items at 1..Count. The times are kept as strings.
    ''' </summary>
    <Serializable> Public Structure PersonalStruktur
        Public bez As String
        Public pers_name As String
        Public kat As String
        Public art As String
        Public show As Boolean
        Public aktiv As Boolean
        Public used As Boolean
        Public filtered As Boolean
        Public id As Integer
        Public orderno As Integer
        Public DBId As Long
        ''' <summary>
        ''' Count doubles as the item count in element 0 of report arrays (see LoadBTB).
        ''' </summary>
        Public Count As Integer
        Public MaxCount As Integer
        Public ZeitVon As String
        Public ZeitBis As String
        Public ZeitPause As String
        Public ZeitDauer As String
        Public ZeitDauerTTL As String
    End Structure
    ''' <summary>
    ''' Equipment counterpart of PersonalStruktur, with the same element-0 Count convention in
    ''' report arrays.
    ''' </summary>
    <Serializable> Public Structure GerateStruktur
        Public kat As String
        Public art As String
        Public typ As String
        Public show As Boolean
        Public aktiv As Boolean
        Public used As Boolean
        Public filtered As Boolean
        Public id As Integer
        Public orderno As Integer
        Public DBId As Long
        Public Count As Integer
        Public ZeitVon As String
        Public ZeitBis As String
        Public ZeitPause As String
        Public ZeitDauer As String
        Public ZeitDauerTTL As String
    End Structure
    <Serializable> Public Structure CheckedTreeViewData_Struktur
        Public CheckedNumbers As String
        Public CheckedNames As String
    End Structure
    <Serializable> Public Structure WordCompletion
        Public TextVorschlag As String
        Public TextResult As String
        Public PostionLabel As Point
        Public Found As Boolean
    End Structure
    ''' <summary>
    ''' Work calendar: seven weekday flags plus an array of free periods, whose length is meant to
    ''' follow AnzahlFeiertage.
    ''' </summary>
    <Serializable> Public Structure BauablaufKalenderStruktur
        Public Mon As Boolean
        Public Die As Boolean
        Public Mit As Boolean
        Public Don As Boolean
        Public Fre As Boolean
        Public Sam As Boolean
        Public Son As Boolean
        Public Name As String
        Public UID As Integer
        Public AnzahlFeiertage As Integer
        Public FreieTage() As FeiertageStruktur
    End Structure
    <Serializable> Public Structure FeiertageStruktur
        Public Bez As String
        Public von As Date
        Public bis As Date
    End Structure
    ''' <summary>
    ''' One Vorgang of the schedule. The level numbers nr1..nr10 place it in the hierarchy, and
    ''' FullPath and the tracked fields are filled by later processing.
    ''' </summary>
    <Serializable> Public Structure BauablaufVorgangeStruktur
        Public Index As Integer
        Public UID As Integer
        Public PSPNr As String
        Public Name As String
        Public BezUIDNr As String
        Public BezUID As String
        Public BezNr As String
        Public Anfang As Date
        Public Ende As Date
        Public Ist_Anfang As Date
        Public Ist_Ende As Date
        Public BHA_Anfang As Date
        Public BHA_Ende As Date
        Public Dauer As String
        Public Ist_Dauer As String
        Public Base As Integer
        Public Sammel As Boolean
        Public Aktiv As Boolean
        ''' <summary>
        ''' The ten level numbers drive MakeBAPTreeView. The list must be sorted so that a Vorgang
        ''' directly follows its parent, and a row's depth is the first level whose number changed
        ''' from the previous row.
        ''' </summary>
        Public nr1 As Integer
        Public nr2 As Integer
        Public nr3 As Integer
        Public nr4 As Integer
        Public nr5 As Integer
        Public nr6 As Integer
        Public nr7 As Integer
        Public nr8 As Integer
        Public nr9 As Integer
        Public nr10 As Integer
        ''' <summary>
        ''' Written by MakeBAPTreeView as the node texts joined by " - ". It stays unchanged for a
        ''' row that produced no node.
        ''' </summary>
        Public FullPath As String
        Public SaveStatus As Boolean
        ''' <summary>
        ''' UID-based predecessor and successor references kept as strings next to the ID-based ones
        ''' that TranslateLinksUIDToLinksID works with.
        ''' </summary>
        Public VorgangerUID As String
        Public NachfolgerUID As String
        Public VorgangerID As String
        Public NachfolgerID As String
        Public AktuelleChartYAchseReferenz As Double
        Public Calculated As Boolean
        Public KalenderUID As Integer
        Public KalenderName As String
        Public TrackedSuccessorTasksText As String
        Public TrackedDrivingSuccessorTasksText As String
        Public TrackedDrivingSuccessorTasksMSPFilter As String
        Public TrackedDrivingSuccessorTasks() As BauablaufTrackedVorgangStruktur
        Public TrackedDrivingSuccessorTasksToFinalTaskText As String
        Public TrackedDrivingSuccessorTasksToFinalTaskMSPFilter As String
        Public TrackedDrivingSuccessorTasksToFinalTask() As BauablaufTrackedVorgangStruktur
        Public IsDrivingPredecessorToFinalTask As Boolean
        Public HasDrivingSuccessorTask As Boolean
        Public AnzahlTrackedSuccessorTasks As Integer
        Public AnzahlTrackedDrivingSuccessorTasks As Integer
        Public AnzahlTrackedDrivingSuccessorTasksToFinalTask As Integer
        Public TrackedStatusZeit As TrackedStatusZeit_Struktur
        Public TrackedZeitDiffenrenzen As TrackedStatusZeit_Struktur
        Public StörungsListeFinalVorgang As StorListStruktur
        Public StörungsListeSonstigeVorgange As StorListStruktur
        Public Comment1 As String
        Public Comment2 As String
        Public Comment3 As String
        Public Comment4 As String
        Public Comment5 As String
        Public Comment6 As String
        Public Comment7 As String
        Public Comment8 As String
        Public Comment9 As String
        Public Comment10 As String
        Public Einschränkungsart As String
        Public Einschränkungstermin As Date
        Public Fertigstellungsgrad As Double
        Public Strecke_von As Double
        Public Strecke_bis As Double
    End Structure
    ''' <summary>
    ''' A whole schedule. Vorgänge sit at 1..AnzahlVorgange after the load trims the array; element
    ''' 0 holds no Vorgang.
    ''' </summary>
    <Serializable> Public Structure BauablaufplanStruktur
        ''' <summary>
        ''' A Long, while the tree loop and ReDim use it as an array bound. Values are therefore
        ''' limited to the array index range.
        ''' </summary>
        Public AnzahlVorgange As Long
        Public MaxUID As Integer
        Public MinDatum As Date
        Public MaxDatum As Date
        Public BAPVorgang As String
        Public Vorgange() As BauablaufVorgangeStruktur
        ''' <summary>
        ''' Holds the TreeView built by MakeBAPTreeView during LoadBauablaufplan, typed as Object.
        ''' </summary>
        Public TreeViewBAPAll As Object
        Public TreeViewBAPActiv As Object
        Public AnzahlKalender As Integer
        Public Kalender() As BauablaufKalenderStruktur
    End Structure
    ''' <summary>
    ''' All Behinderungen of the project as loaded by LoadBehinderungen. GetBHAForBTB iterates
    ''' BehinderungenDaten from 1 to AnzahlBehinderungen.
    ''' </summary>
    <Serializable> Public Structure BehinderungenStruktur
        Public AnzahlBehinderungen As Integer
        Public SelectedByID As Integer
        Public SelectedByTag As Integer
        Public SelectedByListIndex As Integer
        Public SelectedByDGVIndex As Integer
        Public BehinderungenDaten() As BehinderungenBasisStruktur
        Public TreeViewBHA As Object
        Public BearbeiterList As List(Of String)
    End Structure
    <Serializable> Public Structure BehinderungenBAPBasisStruktur
        Public RefBAP As Integer
    End Structure
    <Serializable> Public Structure BehinderungenBTBBasisStruktur
        Public RefBTB As Integer
    End Structure
    <Serializable> Public Structure BehinderungenRessourcenBasisStruktur
        Public AnzahlPers As Integer
        Public AnzahlGerate As Integer
        Public AnzahlLeistungen As Integer
        Public Personal() As PersonalStruktur
        Public Gerate() As GerateStruktur
        Public Leistungen() As BauleistungStruktur
    End Structure
    <Serializable> Public Structure BehinderungenTrackedZeitStruktur
        Public ZeitAT As Double
        Public KumZeitAT As Double
        Public Anteil As Double
        Public ParallelBHA As Boolean
        Public OnFinalTrack As Boolean
    End Structure
    ''' <summary>
    ''' One Behinderung with its cause and impact texts, linked reports, resources and photos.
    ''' </summary>
    <Serializable> Public Structure BehinderungenBasisStruktur
        Public ID As Integer
        Public Nr As Integer
        Public LfdNr As Integer
        ''' <summary>
        ''' Index refers to the position in the central store, DGVIndex to the grid row and
        ''' ChartIndex to the chart entry.
        ''' </summary>
        Public Index As Integer 'Index in CDS
        Public DGVIndex As Integer ' Index in DGV 
        Public ChartIndex As Integer  'Index in chart
        Public Bearbeiter As String
        Public BezKurz As String
        Public Text As String
        Public Ort As String
        Public Typ As String
        Public BezUIDNr As String
        Public BezUID As String
        Public BezNr As String
        Public Datum As Date
        Public Anfang As Date
        Public Ende As Date
        Public Abmeldung As Date
        Public DruckDatum As Date
        Public DruckName As String
        Public Locked As Boolean
        Public Aktiv As Boolean
        Public Urs_Witt_Used As Boolean
        Public Urs_Vorl_Used As Boolean
        Public Urs_Plan_Used As Boolean
        Public Urs_Anord_Used As Boolean
        Public Ausw_Used As Boolean
        Public Urs_Witt_list As String
        Public Urs_Witt_listtxt As String
        Public Urs_Witt_txt As String
        Public Urs_witt_memo As String
        Public Urs_Vorl_Grund_list As String
        Public Urs_Vorl_Grund_listtxt As String
        Public Urs_Vorl_Grund_txt As String
        Public Urs_Vorl_Verus_list As String
        Public Urs_Vorl_Verus_listtxt As String
        Public Urs_Vorl_Verurs_txt As String
        Public Urs_Vorl_memo As String
        Public Urs_Plan_Grund_list As String
        Public Urs_Plan_Grund_listtxt As String
        Public Urs_Plan_Grund_txt As String
        Public Urs_Plan_Verus_list As String
        Public Urs_Plan_Verus_listtxt As String
        Public Urs_Plan_Verurs_txt As String
        Public Urs_Plan_memo As String
        Public Urs_Anord_Grund_list As String
        Public Urs_Anord_Grund_listtxt As String
        Public Urs_Anord_Grund_txt As String
        Public Urs_Anord_Verus_list As String
        Public Urs_Anord_Verus_listtxt As String
        Public Urs_Anord_Verurs_txt As String
        Public Urs_Anord_Art_list As String
        Public Urs_Anord_Art_listtxt As String
        Public Urs_Anord_memo As String
        Public Ausw_list As String
        Public Ausw_listtxt As String
        Public Ausw_txt As String
        Public Ausw_memo As String
        Public BAP As BauablaufplanStruktur
        ''' <summary>
        ''' GetBHAForBTB walks BTB from 1 to AnzahlBTB and matches on BTB(b).ID. In its returned
        ''' copies only BTB(1) is valid.
        ''' </summary>
        Public AnzahlBTB As Integer
        Public BTB() As BautagesberichtStruktur
        Public Ressourcen As BehinderungenRessourcenBasisStruktur
        Public Fotos() As PictureStrukture
        Public FotosCount As Integer
        Public FlagFotos As Boolean
        Public AnalyseAuswirkungen As BehinderungenTrackedZeitStruktur
    End Structure
    ''' <summary>
    ''' All loaded daily reports, with the selection kept under several keys (ID, tag, index, date).
    ''' </summary>
    <Serializable> Public Structure BautagesberichteStruktur
        Public AnzahlBTB As Integer
        Public MaxUID As Integer
        Public SelectedByID As Integer
        Public SelectedByTag As Integer
        Public SelectedByIndex As Integer
        Public SelectedByDatum As Date
        Public BTB() As BautagesberichtStruktur
    End Structure
    ''' <summary>
    ''' One daily report. LoadBTB trims every list array so its upper bound equals the matching
    ''' Count field; the exception is Fotos when photos were not loaded.
    ''' </summary>
    <Serializable> Public Structure BautagesberichtStruktur
        Public ID As Integer
        Public Nr As Integer
        Public Datum As Date
        Public Bearbeiter As String
        Public BearbeiterList As List(Of String)
        Public BstZeitVon As Date
        Public BstZeitBis As Date
        Public Temp_min As String
        Public Temp_max As String
        Public TempBauteil As String
        Public WindV As String
        Public WindE As String
        Public SonstWitt As String
        Public SonstWittKats As List(Of String)
        Public FlagSonne As Boolean
        Public FlagRegen As Boolean
        Public FlagWind As Boolean
        Public FlagFrost As Boolean
        Public FlagSchnee As Boolean
        Public FlagPersonal As Boolean
        Public FlagGerate As Boolean
        Public FlagLeistung As Boolean
        Public FlagBehinderungBTB As Boolean
        Public FlagBehinderungBHA As Boolean
        Public FlagRemarks As Boolean
        Public FlagIntern As Boolean
        Public FlagFotos As Boolean
        Public Locked As Boolean
        ''' <summary>
        ''' These counts equal the upper bounds of the arrays below after LoadBTB, with items at
        ''' 1..Count.
        ''' </summary>
        Public PersonalCount As Integer
        Public GerateCount As Integer
        Public BauleistungCount As Integer
        Public RemarksCount As Integer
        Public InternCount As Integer
        Public FotosCount As Integer
        Public DruckDatum As Date
        Public DruckName As String
        Public Personal() As PersonalStruktur
        Public Gerate() As GerateStruktur
        Public Bauleistung() As BauleistungStruktur
        Public Remarks() As RemarksInternStruktur
        Public Intern() As RemarksInternStruktur
        Public Fotos() As PictureStrukture
    End Structure
    ''' <summary>
    ''' One work item of a report. In report arrays, element 0's Count holds the number of items.
    ''' </summary>
    <Serializable> Public Structure BauleistungStruktur
        Public ID As Integer
        Public Count As Integer
        Public Eigenleistung As Boolean
        Public Fremdleistung As Boolean
        Public Vertrag As Boolean
        Public Nachtrag As Boolean
        Public Regie As Boolean
        Public Mangel As Boolean
        Public BAPVorgang As String
        Public Baufirma As String
        Public Leistungstext As String
        Public Leistungsfaktor As Double
        Public Leistungswert As Double
        Public Leistungsanteil As Double
        Public BAP As BauablaufplanStruktur
    End Structure
    ''' <summary>
    ''' A remark category as loaded into the option lists by LoadBTBOptions, with ID taken from the
    ''' id column.
    ''' </summary>
    <Serializable> Public Structure RemarksInternKatStruktur
        Public ID As Integer
        Public Used As Boolean
        Public Kat As String
        Public Count As Long
    End Structure
    ''' <summary>
    ''' One remark line. Count is a Long and LoadBTB narrows it with CInt when reading element 0.
    ''' </summary>
    <Serializable> Public Structure RemarksInternStruktur
        Public ID As Integer
        Public RefKat As Integer
        Public Text As String
        Public Count As Long
    End Structure

    <Serializable> Public Structure BHARessourcenBasisStruktur
        Public ref_bb As Integer
        Public ref_btb As Integer
        Public typ_ressource As Integer
        Public ref_ressource As Integer
    End Structure
    <Serializable> Public Structure BHARessourcenStruktur
        Public AnzahlRessourcen As Integer
        Public Ressource() As BHARessourcenBasisStruktur
    End Structure

    ''' <summary>
    ''' Resource time values: the clock times are Dates, while the totals are Doubles.
    ''' </summary>
    <Serializable> Public Structure RessourcenTimeStruktur
        Public Anzahl As Integer
        Public ZeitVon As Date
        Public ZeitBis As Date
        Public ZeitPause As Date
        Public ZeitDauer As Date
        Public ZeitDauerTTL As Double
        Public ZeitDauerSGL As Double
    End Structure
    <Serializable> Public Structure RessourceBHAStructur
        Public Anzahl As Integer
        Public Ressource() As RessourceStorungBasisStruktur
    End Structure
    ''' <summary>
    ''' Resource time values kept as strings, unlike RessourcenTimeStruktur's Date and Double
    ''' fields.
    ''' </summary>
    <Serializable> Public Structure RessourceStorungBasisStruktur
        Public id As Integer
        Public ress_ref_id As Integer
        Public Count As Integer
        Public TypRess As String
        Public ZeitVon As String
        Public ZeitBis As String
        Public ZeitPause As String
        Public ZeitDauer As String
        Public ZeitDauerTTL As String
    End Structure

    <Serializable> Public Structure TrackedZeitenSruktur

        Public Soll0Anfang As Date
        Public Soll0Ende As Date
        Public Solln_1Anfang As Date
        Public Solln_1Ende As Date
        Public Anfang As Date
        Public Ende As Date
    End Structure
    ''' <summary>
    ''' Status durations in pairs: each plain field is paired with a Kum_ field of the same name,
    ''' holding the cumulative counterpart.
    ''' </summary>
    <Serializable> Public Structure TrackedStatusZeit_Struktur
        Public GstLst As Double
        Public UngLst As Double
        Public BHA As Double
        Public KeineLeistung As Double
        Public KeinArbeitstag As Double
        Public Kum_GstLst As Double
        Public Kum_UngLst As Double
        Public Kum_BHA As Double
        Public Kum_KeineLeistung As Double
        Public Kum_KeinArbeitstag As Double
        Public KumPotentielleAT As Double
        Public KumStorung As Double
        Public TTL As Double
        Public kumTTL As Double
        Public RestZeit As Integer
    End Structure
    ''' <summary>
    ''' Planned and shifted dates and durations held as Doubles, with Boolean flags describing how a
    ''' shift is classified.
    ''' </summary>
    <Serializable> Public Structure TrackedVerschiebungenStruktur
        Public Soll0Anfang As Double
        Public Soll0Ende As Double
        Public Soll0Dauer As Double
        Public Solln_1Anfang As Double
        Public Solln_1Ende As Double
        Public Solln_1Dauer As Double
        Public VerschiebungAnfang As Double
        Public VerschiebungEnde As Double
        Public AnteilStorungen As Double
        Public AnteilUngLeistungen As Double
        Public UngLeistungenAT As Double
        Public VrglCalcSolln_1Anfang As Double
        Public VrglCalcSolln_1Ende As Double
        Public VrglCalcSolln_1Dauer As Double
        Public VrglCalcVerschiebungAnfang As Double
        Public VrglCalcVerschiebungEnde As Double
        Public VrglCalcVerschiebungAnfangDiff As Double
        Public VrglCalcVerschiebungEndeDiff As Double
        Public VrglCalcAnteilZeit As Double
        Public VolleVerschiebung As Boolean
        Public VolleVerschiebungAnfang As Boolean
        Public VolleVerschiebungEnde As Boolean
        Public TeilVerschiebungSynchron As Boolean
        Public TeilVerschiebungAsynchron As Boolean
        Public TeilVerschiebungAnfang As Boolean
        Public TeilVerschiebungEnde As Boolean
        Public TeilVerschiebungRatioAnfangEnde As Object
        Public TeilVerschiebungRatioEndeAnfang As Object
        Public StatusText As String
    End Structure
    <Serializable> Public Structure BauablaufTrackedVorgangStruktur
        Public IndexInSourceBAP As Integer
        Public UID As Integer
        Public Name As String
        Public FullPath As String
        Public VorgangsZeiten As TrackedZeitenSruktur
        Public Verschiebungen As TrackedVerschiebungenStruktur
        Public Auswirkungen As TrackedAuswirkungenStruktur
    End Structure
    <Serializable> Public Structure TrackedAuswirkungenStruktur
        Public Status As Boolean
    End Structure

    ''' <summary>
    ''' List of Behinderungen affecting a Vorgang. Anzahl is meant to match the filled part of
    ''' Störungen; the Kum fields hold totals over it.
    ''' </summary>
    <Serializable> Public Structure StorListStruktur
        Public Anzahl As Integer
        Public KumZeitAT As Double
        Public KumZeitEffAT As Double
        Public Störungen() As StörungenEigenschaftenStruktur
        Public FinalAuswirkungFlag As Boolean
        Public FinalAuswirkungAnteil As Double
        Public FinalAuswirkungAT As Double
    End Structure
    <Serializable> Public Structure StörungenEigenschaftenStruktur
        Public StorUID As Integer
        Public VrgUID As Integer
        Public Name As String
        Public StorBez As String
        Public VrgBez As String
        Public StartIndex As Integer
        Public EndeIndex As Integer
        Public ZeitAT As Double
        Public ZeitEffAnteil As Double
        Public ZeitEffAT As Double
        Public ParallelStörung As Boolean
    End Structure

    ''' <summary>
    ''' Project-wide settings in Shared fields. LoadProjectOptions sets Logo and Leistungswörter,
    ''' and LoadBTBOptions fills Backup.
    ''' </summary>
    <Serializable> Public Structure ProjectData
        Public Shared FileName As String
        Public Shared FilePath As String
        Public Shared PrintPath As String
        Public Shared BTB_MinDate As Date
        Public Shared BTB_MaxDate As Date
        Public Shared ProjectName As String
        Public Shared ProjectNumber As String
        Public Shared CostNumber As String
        Public Shared ProjectLeader As String
        Public Shared BTBAuthor As String
        Public Shared AG As String
        Public Shared AN As String
        Public Shared Logo As Image
        Public Shared Leistungswörter As List(Of String)
        <Serializable> Structure Backup
            Public Shared Aktiv As Boolean
            Public Shared Msg As Boolean
            Public Shared Method As String
            Public Shared DeleteBackup As Boolean
            Public Shared DeleteMode As String
            Public Shared Directroy As String
            ''' <summary>
            ''' Starts as a 101 by 101 array and is replaced whole by LoadDataTo2DimList in
            ''' LoadBTBOptions.
            ''' </summary>
            Public Shared History(100, 100) As String
        End Structure
    End Structure
End Class

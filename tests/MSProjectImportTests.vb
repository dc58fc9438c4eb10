Imports System.Reflection

''' <summary>
''' J27: the schedule editor's import from MS Project (dlg_BAPEditor.ImportFromMSP) on a small MSPDI file
''' (tests/data/schedule.xml: summary "Rohbau" 1 with 1.1 Erdarbeiten → 1.2 Fundamente → 1.3 Mauerwerk, task "Dach" 2,
''' calendar "Standard" with Mon–Fri working and the free day "Tag der Arbeit" on 01.05.2025).
''' </summary>
Public Class MSProjectImportTests

    ''' <summary>
    ''' Sets German culture, imports tests/data/schedule.xml (next to the test assembly) into a new
    ''' editor through the private ImportFromMSP, checks that the import marked unsaved changes, and
    ''' runs the optional clicks. It then returns the editor's BAPEdit field, which is read before
    ''' Using disposes the editor.
    ''' </summary>
    Private Shared Function ImportSchedule(Optional clicks As Action(Of dlg_BAPEditor) = Nothing) As BauablaufplanStruktur
        UseGermanCulture()
        ' The data file is looked up beside the built test assembly, so it must be copied to the
        ' output folder under "data".
        Dim file As String = Path.Combine(Path.GetDirectoryName(GetType(MSProjectImportTests).Assembly.Location), "data", "schedule.xml")
        Dim flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic
        Using editor As New dlg_BAPEditor
            ' What the user picks in the editor's "Importieren" file dialog.
            editor.OpenFileDialog_MSP.FileName = file
            ' ImportFromMSP is non-public, so it is called by reflection. It takes the file name
            ' set on OpenFileDialog_MSP, just as if the user had picked it.
            GetType(dlg_BAPEditor).GetMethod("ImportFromMSP", flags).Invoke(editor, Nothing)
            Assert.True(CBool(GetType(dlg_BAPEditor).GetField("NeedToSave", flags).GetValue(editor)))
            ' The clicks run while the editor still exists, before the Using block disposes it.
            If clicks IsNot Nothing Then clicks(editor)
            Return GetType(dlg_BAPEditor).GetField("BAPEdit", flags).GetValue(editor)
        End Using
    End Function

    ''' <summary>
    ''' Linear search that returns the first task with this exact name. If no task matches, it
    ''' throws an XunitException, which fails the test with the missing name.
    ''' </summary>
    Private Shared Function TaskByName(bap As BauablaufplanStruktur, name As String) As BauablaufVorgangeStruktur
        For i As Integer = 1 To bap.AnzahlVorgange
            If bap.Vorgange(i).Name = name Then Return bap.Vorgange(i)
        Next
        Throw New Xunit.Sdk.XunitException("Vorgang fehlt: " & name)
    End Function

    <Fact>
    Public Sub ImportReadsTasksWithWbsLevelsAndDurations()
        Dim bap = ImportSchedule()

        ' The project summary task (UID 0) is not one of the tasks.
        Assert.Equal(5L, bap.AnzahlVorgange)
        Dim rohbau = TaskByName(bap, "Rohbau")
        Assert.True(rohbau.Sammel)
        ' The top-level summary keeps UID 1 from the file, and its second WBS level is 0.
        Assert.Equal(1, rohbau.UID)
        Assert.Equal(1, rohbau.nr1)
        Assert.Equal(0, rohbau.nr2)

        Dim fundamente = TaskByName(bap, "Fundamente")
        Assert.False(fundamente.Sammel)
        Assert.Equal("1.2", fundamente.PSPNr)
        Assert.Equal(1, fundamente.nr1)
        Assert.Equal(2, fundamente.nr2)
        ' "Dach" is the second top-level task, so its first WBS level is 2.
        Assert.Equal(2, TaskByName(bap, "Dach").nr1)

        ' MSPDI durations (PT40H0M0S ...) in working days of 8 hours.
        Assert.Equal("5", TaskByName(bap, "Erdarbeiten").Dauer)
        ' By the same 8-hour rule, 3 days stand for 24 hours, 10 for 80 and 4 for 32.
        Assert.Equal("3", fundamente.Dauer)
        Assert.Equal("10", TaskByName(bap, "Mauerwerk").Dauer)
        Assert.Equal("4", TaskByName(bap, "Dach").Dauer)
        ' The start keeps its time of day (8:00), not just the date.
        Assert.Equal(New Date(2025, 4, 28, 8, 0, 0), TaskByName(bap, "Erdarbeiten").Anfang)
    End Sub

    <Fact>
    Public Sub ImportReadsLinksBothWays()
        Dim bap = ImportSchedule()

        ' Links are kept as UID strings on both ends: Erdarbeiten (UID 2) names 3, Fundamente (UID
        ' 3) names 2 and 4, and Mauerwerk (UID 4) names 3. A missing link is the empty string.
        Assert.Equal("", TaskByName(bap, "Erdarbeiten").VorgangerUID)
        Assert.Equal("3", TaskByName(bap, "Erdarbeiten").NachfolgerUID)
        Assert.Equal("2", TaskByName(bap, "Fundamente").VorgangerUID)
        Assert.Equal("4", TaskByName(bap, "Fundamente").NachfolgerUID)
        Assert.Equal("3", TaskByName(bap, "Mauerwerk").VorgangerUID)
        Assert.Equal("", TaskByName(bap, "Mauerwerk").NachfolgerUID)
        Assert.Equal("", TaskByName(bap, "Dach").VorgangerUID)
    End Sub

    <Fact>
    Public Sub ImportReadsTheCalendarWithItsFreeDay()
        Dim bap = ImportSchedule()

        ' Tasks without a calendar of their own ("Ohne") and "Dach" with calendar UID 1 all use "Standard".
        Assert.Equal(1, bap.AnzahlKalender)
        Assert.Equal("Standard", TaskByName(bap, "Erdarbeiten").KalenderName)
        Assert.Equal("Standard", TaskByName(bap, "Dach").KalenderName)
        Dim kalender = bap.Kalender(1)
        Assert.Equal("Standard", kalender.Name)
        Assert.True(kalender.Mon And kalender.Die And kalender.Mit And kalender.Don And kalender.Fre)
        Assert.False(kalender.Sam)
        Assert.False(kalender.Son)
        Assert.Equal(1, kalender.AnzahlFeiertage)
        Assert.Equal("Tag der Arbeit", kalender.FreieTage(1).Bez)
        ' von is compared as a whole date, but bis only through .Date, so bis may carry a time of
        ' day.
        Assert.Equal(New Date(2025, 5, 1), kalender.FreieTage(1).von)
        Assert.Equal(New Date(2025, 5, 1), kalender.FreieTage(1).bis.Date)
    End Sub

    <Fact>
    Public Sub ViewSwitchesTurnOnAndOffWithEachClick()
        ' The editor's view and zoom switches are button-style radio buttons whose handlers flip them.
        ImportSchedule(Sub(editor)
                           ' Each switch is clicked twice: the first click checks it and the
                           ' second unchecks it, which a plain radio button would not do.
                           For Each switch In {editor.RadioButton_BAPShowName, editor.RadioButton_BAPSHowAnfangEnde, editor.RadioButton_BAPSHowIstStor}
                               switch.PerformClick()
                               Assert.True(switch.Checked)
                               switch.PerformClick()
                               Assert.False(switch.Checked)
                           Next
                           ' The zoom switches still act as a pair: checking ZoomGant clears
                           ' ZoomAll.
                           editor.RadioButton_ZoomGant.PerformClick()
                           Assert.True(editor.RadioButton_ZoomGant.Checked)
                           Assert.False(editor.RadioButton_ZoomAll.Checked)
                       End Sub)
    End Sub

    ''' <summary>Info → BAP-Editor on a new project, the schedule imported and all tasks expanded; act, then "Schließen" without saving.</summary>
    Private Shared Sub InEditorWithImport(act As Action(Of dlg_BAPEditor))
        ' A fresh project, so the editor's shared default form starts without tasks.
        OpenProject(CreateProject())
        Dim editor As Global.Qualevo.dlg_BAPEditor = Global.Qualevo.My.MyProject.Forms.dlg_BAPEditor
        dlg_BAPEditor.Init()
        Try
            editor.OpenFileDialog_MSP.FileName = Path.Combine(Path.GetDirectoryName(GetType(MSProjectImportTests).Assembly.Location), "data", "schedule.xml")
            GetType(dlg_BAPEditor).GetMethod("ImportFromMSP", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(editor, Nothing)
            editor.TreeView_EditBAP.ExpandAll()
            ' The editor's timer shows the expanded rows.
            Dim until As Date = Date.Now.AddSeconds(5)
            ' Pumps messages for at most 5 seconds until the grid shows a row for each of the 5
            ' tasks. On timeout, act still runs and its assertions decide.
            Do While editor.DataGridView_EditBAP.Rows.Count < 5 AndAlso Date.Now < until
                Application.DoEvents()
            Loop
            act(editor)
        Finally
            ' The close happens from TabPage_BAP, whatever tab act left selected.
            editor.TabControl_Menu.SelectedTab = editor.TabPage_BAP
            ' Answering "No" to the save prompt discards the import. Because this sits in Finally,
            ' the shared form is closed even when act fails.
            AnswerDialogs(DialogResult.No, Sub() editor.Button_Close.PerformClick())
        End Try
    End Sub

    <Fact>
    Public Sub EnterEndsACellEditAboveTheLastRow()
        ' 4 typed into the "Dauer" cell of "Fundamente" (UID 3) and Enter pressed; CellEndEdit then rebuilds the rows.
        InEditorWithImport(Sub(editor)
                               Dim grid As DataGridView = editor.DataGridView_EditBAP
                               ' Rows are found by the text of their UID cell; "3" is Fundamente.
                               grid.CurrentCell = grid.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("Column_UID").Value) = "3").Cells("Column_Dauer")
                               grid.BeginEdit(True)
                               grid.EditingControl.Text = "4"
                               ' The Enter key message goes through PreProcessMessage, as a real
                               ' key press would reach the editing control, so the grid's own
                               ' Enter handling ends the edit.
                               grid.EditingControl.PreProcessMessage(Message.Create(grid.EditingControl.Handle, &H100, New IntPtr(Keys.Enter), IntPtr.Zero))

                               Assert.False(grid.IsCurrentCellInEditMode)
                               ' The duration is read back from BAPEdit to show that the typed
                               ' value reached the plan data and not just the cell.
                               Dim plan As BauablaufplanStruktur = GetType(dlg_BAPEditor).GetField("BAPEdit", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(editor)
                               Assert.Equal("4", TaskByName(plan, "Fundamente").Dauer)
                           End Sub)
    End Sub

    <Fact>
    Public Sub DeletingAnExpandedSummaryTaskRemovesItWithItsSubtasks()
        InEditorWithImport(Sub(editor)
                               editor.TabControl_Menu.SelectedTab = editor.TabPage_Vrg
                               ' Nodes(0) is the summary "Rohbau", the first top-level node, shown
                               ' expanded with its three subtasks.
                               editor.TreeView_EditBAP.SelectedNode = editor.TreeView_EditBAP.Nodes(0)
                               ' "Yes" confirms the delete prompt.
                               AnswerDialogs(DialogResult.Yes, Sub() editor.Button_VorgangDelete.PerformClick())
                               ' Only "Dach" remains at the top level, so the summary was removed
                               ' together with its subtasks.
                               Assert.Equal({"Dach"}, editor.TreeView_EditBAP.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
                           End Sub)
    End Sub

End Class

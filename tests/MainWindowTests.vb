''' <summary>
''' MainWindow's view: the controls InitializeComponent creates, filled by the program's
''' own StartProject on a project made for the test.
''' </summary>
Public Class MainWindowTests

    ''' <summary>Every cell holds what its column shows: an image in an image column, text otherwise.</summary>
    Private Shared Sub AssertCellsFitColumns(dgv As DataGridView)
        For Each row As DataGridViewRow In dgv.Rows
            For Each cell As DataGridViewCell In row.Cells
                If cell.Value Is Nothing Then Continue For
                If TypeOf dgv.Columns(cell.ColumnIndex) Is DataGridViewImageColumn Then
                    Assert.IsAssignableFrom(Of Image)(cell.Value)
                Else
                    Assert.IsType(Of String)(cell.Value)
                End If
            Next
        Next
    End Sub

    <Fact>
    Public Sub OpenedProjectFillsReportAndObstructionGridsAndCalendar()
        Dim day1 As New Date(2026, 3, 2)
        Dim day2 As New Date(2026, 3, 3)
        Dim file As String = CreateProject()
        OpenProject(file)
        Dim id1 As Integer = DataBaseCenter.CreateNewBTB(day1)
        Dim id2 As Integer = DataBaseCenter.CreateNewBTB(day2)
        DataBaseCenter.SaveBehinderung(New BehinderungenBasisStruktur With {
            .ID = -1, .Typ = "Behinderung", .BezKurz = "Frost", .Datum = day1, .Anfang = day1, .Ende = day2})

        OpenProject(file)

        ' Reports: one week header, then one row per report with its number and date.
        Dim btb As DataGridView = Main.DataGridView_BTB
        Assert.Equal(3, btb.Rows.Count)
        Assert.Equal("", btb.Rows(0).Cells(1).Value)
        Assert.Equal(id1, CInt(btb.Rows(1).Tag))
        Assert.Equal("1", btb.Rows(1).Cells(1).Value)
        Assert.Equal(day1.ToString("ddd dd.MM.yyyy"), btb.Rows(1).Cells(2).Value)
        Assert.Equal(day2.ToString("ddd dd.MM.yyyy"), btb.Rows(2).Cells(2).Value)
        AssertCellsFitColumns(btb)
        Assert.Equal("2 / 2 Bautagesberichten", Main.Label_ListBTBCountShow.Text)
        ' The last report is selected and its actions are enabled.
        Assert.Equal(id2, Bautagesberichte.SelectedByID)
        Assert.True(btb.Rows(2).Selected)
        Assert.True(Main.Button_MenuÄndernBTB.Enabled)

        ' Obstructions: the type's header row, then the obstruction with its dates and title.
        Dim bha As DataGridView = Main.DataGridView_BHA
        Assert.Equal(2, bha.Rows.Count)
        Assert.Equal("Behinderung", bha.Rows(0).Tag)
        Assert.Equal("[1] Lfd. Nr 1", bha.Rows(1).Cells(2).Value)
        Assert.Equal(day1.ToString("ddd dd.MM.yyyy") & " - " & day2.ToString("ddd dd.MM.yyyy"), bha.Rows(1).Cells(3).Value)
        Assert.Equal("Frost", bha.Rows(1).Cells(4).Value)
        AssertCellsFitColumns(bha)
        Assert.Equal("1 / 1 Störungen", Main.Label_ListBHACountShow.Text)
        Assert.Equal(1, Main.CheckedListBox_BHATypes.CheckedItems.Count)

        ' The calendar strip holds the months with a bold label for each report day.
        Assert.True(Main.FlowLayoutPanel_Calender.Controls.Count > 1)
        Dim dayLabel As Label = Kalender.LabelListOfCalenderDays.First(Function(l) CStr(l.Tag) = day2.ToShortDateString)
        Assert.True(dayLabel.Font.Bold)
        Assert.Equal(file, Main.ToolStripStatusLabel_DBFile.Text)
    End Sub

End Class

' Example of the host's part of the BauSIM start: another program starts Qualevo through
' MainWindow.StartByBauSim, reads the section analysis and closes it. BauSIM itself is not here.
Imports Qualevo

Module BauSimHost

    <STAThread>
    Sub Main()
        Dim file As String = MainWindow.StartByBauSim()
        Console.WriteLine("Projekt: " & file)

        Dim sections As dlg_AnalyseAbschnitte.Abschnitte_Struktur = dlg_AnalyseAbschnitte.InitFromBauSim()
        Console.WriteLine("Abschnitte: " & sections.AnzahlAbschnitte)
        For i As Integer = 1 To sections.AnzahlAbschnitte
            With sections.Abschnitt(i)
                Console.WriteLine(.Nr & ";" & .Name & ";" & .Anfang.ToShortDateString & ";" & .Ende.ToShortDateString & ";" & .Storung.AnzahlBehinderungen)
            End With
        Next

        dlg_AnalyseAbschnitte.RemoteClose()
    End Sub

End Module

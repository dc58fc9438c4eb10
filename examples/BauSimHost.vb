' Example of the host's part of the BauSIM start: another program starts Qualevo through
' MainWindow.StartByBauSim, reads the section analysis and closes it. BauSIM itself is not here.
Imports Qualevo

Module BauSimHost

    <STAThread>
    Sub Main()
        Console.OutputEncoding = Text.Encoding.UTF8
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

        ' Qualevo stays open in BauSIM mode (with its BauSIM export) until its main window is closed.
        System.Windows.Forms.Application.Run(System.Windows.Forms.Application.OpenForms("MainWindow"))
    End Sub

End Module

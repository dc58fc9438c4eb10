Imports System.ComponentModel

''' <summary>
''' Installer component of the program (MainWindow holds an instance as Installer11). It adds no
''' custom installation steps to those of System.Configuration.Install.Installer.
''' </summary>
<RunInstaller(True)> Public Class Installer1
    Inherits System.Configuration.Install.Installer

End Class

' Stand-in for Microsoft Project's COM automation (Microsoft.Office.Interop.MSProject), a whole host program that
' can't be had here. FileOpenEx reads the chosen file as MS Project XML (MSPDI, the XML format MS Project saves,
' namespace http://schemas.microsoft.com/project), whatever its name (the import dialog still filters *.mpp), and
' serves the members dlg_BAPEditor.ImportFromMSP reads: the tasks and the base calendars.
Imports System.Xml

Namespace Global.Microsoft.Office.Interop.MSProject

    Public Enum PjSaveType
        pjDoNotSave = 0
    End Enum

    Public Class Application
        Public ReadOnly Property ActiveProject As Project

        Public Function FileOpenEx(Name As Object) As Boolean
            _ActiveProject = New Project(XDocument.Load(CStr(Name)))
            Return True
        End Function

        Public Function FileCloseAllEx(Save As PjSaveType) As Boolean
            _ActiveProject = Nothing
            Return True
        End Function
    End Class

    Public Class Project
        Public ReadOnly Property Tasks As New Tasks
        Public ReadOnly Property BaseCalendars As New Calendars

        Friend Sub New(doc As XDocument)
            Dim ns As XNamespace = "http://schemas.microsoft.com/project"
            Dim root = doc.Root
            If root Is Nothing OrElse root.Name <> ns + "Project" Then Throw New FormatException("Keine MS Project XML-Datei (MSPDI).")

            Dim calNames As New Dictionary(Of String, String)
            For Each c In root.Elements(ns + "Calendars").Elements(ns + "Calendar")
                calNames(CStr(c.Element(ns + "UID"))) = CStr(c.Element(ns + "Name"))
                If CStr(c.Element(ns + "IsBaseCalendar")) = "1" Then BaseCalendars.List.Add(New Calendar(c, ns))
            Next

            Dim byUID As New Dictionary(Of Integer, Task)
            For Each t In root.Elements(ns + "Tasks").Elements(ns + "Task")
                ' The project summary task (outline level 0) is not in Project's Tasks collection; a blank row is Nothing.
                If CStr(t.Element(ns + "OutlineLevel")) = "0" Then Continue For
                If CStr(t.Element(ns + "IsNull")) = "1" Then
                    Tasks.List.Add(Nothing)
                    Continue For
                End If
                Dim calUID = CStr(t.Element(ns + "CalendarUID"))
                Dim task As New Task(t, ns, If(calUID IsNot Nothing AndAlso calNames.ContainsKey(calUID), calNames(calUID), "Ohne"))
                Tasks.List.Add(task)
                byUID(task.UniqueID) = task
            Next

            ' Successors are the predecessor links seen from the other end, with the same type and lag.
            For Each task In Tasks.List
                If task Is Nothing Then Continue For
                For Each link In task.Links
                    If byUID.ContainsKey(link.Key) Then byUID(link.Key).AddSuccessor(task.UniqueID & link.Value)
                Next
            Next
        End Sub
    End Class

    Public Class Tasks
        Implements IEnumerable
        Friend ReadOnly List As New List(Of Task)

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return List.GetEnumerator()
        End Function
    End Class

    Public Class Task
        ' German MS Project on German Windows joins the link list with the list separator ";" and writes the
        ' link type as EA/AA/EE/AE with the lag in days ("3EA+2 Tage"); a plain finish-to-start link is the UID alone.
        Private Const Separator As String = ";"
        Private Shared ReadOnly LinkTypes() As String = {"EE", "EA", "AE", "AA"}
        Friend ReadOnly Links As New List(Of KeyValuePair(Of Integer, String))

        Public ReadOnly Property UniqueID As Integer
        Public ReadOnly Property WBS As String
        Public ReadOnly Property Name As String
        Public ReadOnly Property Start As Date
        Public ReadOnly Property Finish As Date
        ''' <summary>Working time in minutes, as Project's Duration gives it.</summary>
        Public ReadOnly Property Duration As Integer
        Public ReadOnly Property Summary As Boolean
        Public ReadOnly Property Calendar As String
        Public ReadOnly Property UniqueIDPredecessors As String = ""
        Public ReadOnly Property UniqueIDSuccessors As String = ""

        Friend Sub New(t As XElement, ns As XNamespace, calendarName As String)
            _UniqueID = CInt(t.Element(ns + "UID"))
            _WBS = If(CStr(t.Element(ns + "WBS")), "")
            _Name = If(CStr(t.Element(ns + "Name")), "")
            _Start = XmlDate(t.Element(ns + "Start"))
            _Finish = XmlDate(t.Element(ns + "Finish"))
            If t.Element(ns + "Duration") IsNot Nothing Then _Duration = CInt(XmlConvert.ToTimeSpan(t.Element(ns + "Duration").Value).TotalMinutes)
            _Summary = CStr(t.Element(ns + "Summary")) = "1"
            _Calendar = calendarName

            For Each l In t.Elements(ns + "PredecessorLink")
                Dim typ = If(l.Element(ns + "Type") Is Nothing, 1, CInt(l.Element(ns + "Type")))
                ' LinkLag is in tenths of a minute; a day is 480 minutes, as the import counts it.
                Dim lagDays = If(l.Element(ns + "LinkLag") Is Nothing, 0, CDbl(CInt(l.Element(ns + "LinkLag"))) / 4800)
                Dim code = ""
                If typ <> 1 Or lagDays <> 0 Then code = LinkTypes(typ)
                If lagDays <> 0 Then code &= If(lagDays > 0, "+", "-") & CStr(Math.Abs(lagDays)) & If(Math.Abs(lagDays) = 1, " Tag", " Tage")
                Dim uid = CInt(l.Element(ns + "PredecessorUID"))
                Links.Add(New KeyValuePair(Of Integer, String)(uid, code))
                _UniqueIDPredecessors &= If(_UniqueIDPredecessors = "", "", Separator) & uid & code
            Next
        End Sub

        Friend Sub AddSuccessor(link As String)
            _UniqueIDSuccessors &= If(_UniqueIDSuccessors = "", "", Separator) & link
        End Sub

        Friend Shared Function XmlDate(e As XElement) As Date
            If e Is Nothing Then Return Date.MinValue
            Return XmlConvert.ToDateTime(e.Value, XmlDateTimeSerializationMode.Unspecified)
        End Function
    End Class

    Public Class Calendars
        Friend ReadOnly List As New List(Of Calendar)

        Default Public ReadOnly Property Item(Index As Object) As Calendar
            Get
                For Each c In List
                    If String.Equals(c.Name, CStr(Index), StringComparison.OrdinalIgnoreCase) Then Return c
                Next
                Throw New ArgumentException("Kalender nicht gefunden: " & CStr(Index))
            End Get
        End Property
    End Class

    Public Class Calendar
        Public ReadOnly Property Name As String
        Public ReadOnly Property WeekDays As New WeekDays
        Public ReadOnly Property Exceptions As New Exceptions

        Friend Sub New(c As XElement, ns As XNamespace)
            _Name = CStr(c.Element(ns + "Name"))
            ' Days the file does not list keep Project's default week: Monday to Friday working.
            For d = 1 To 7
                WeekDays.Days(d) = New WeekDay With {.Working = (d >= 2 And d <= 6)}
            Next
            For Each w In c.Elements(ns + "WeekDays").Elements(ns + "WeekDay")
                Dim dayType = CInt(w.Element(ns + "DayType"))
                If dayType >= 1 And dayType <= 7 Then
                    WeekDays.Days(dayType).Working = CStr(w.Element(ns + "DayWorking")) = "1"
                ElseIf dayType = 0 AndAlso c.Element(ns + "Exceptions") Is Nothing Then
                    ' Files of Project 2003 and older keep exceptions as WeekDay entries of type 0, without a name.
                    Exceptions.List.Add(New Exception With {.Name = "", .Start = Task.XmlDate(w.Element(ns + "TimePeriod").Element(ns + "FromDate")), .Finish = Task.XmlDate(w.Element(ns + "TimePeriod").Element(ns + "ToDate"))})
                End If
            Next
            For Each x In c.Elements(ns + "Exceptions").Elements(ns + "Exception")
                Exceptions.List.Add(New Exception With {.Name = If(CStr(x.Element(ns + "Name")), ""), .Start = Task.XmlDate(x.Element(ns + "TimePeriod").Element(ns + "FromDate")), .Finish = Task.XmlDate(x.Element(ns + "TimePeriod").Element(ns + "ToDate"))})
            Next
        End Sub
    End Class

    Public Class WeekDays
        Friend ReadOnly Days(7) As WeekDay

        ''' <summary>1 = Sunday ... 7 = Saturday.</summary>
        Default Public ReadOnly Property Item(Index As Object) As WeekDay
            Get
                Return Days(CInt(Index))
            End Get
        End Property
    End Class

    Public Class WeekDay
        Public Property Working As Boolean
    End Class

    Public Class Exceptions
        Friend ReadOnly List As New List(Of Exception)

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property

        ''' <summary>1-based, as in Project.</summary>
        Default Public ReadOnly Property Item(Index As Object) As Exception
            Get
                Return List(CInt(Index) - 1)
            End Get
        End Property
    End Class

    Public Class Exception
        Public Property Name As String
        Public Property Start As Date
        Public Property Finish As Date
    End Class

End Namespace

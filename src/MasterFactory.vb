''' <summary>
''' Shared enumerations. Foto_Attribute gives the kinds of a photo attribute
''' (PictureAttributesStruktur.Typ): 1 links a schedule task, 2 a work item.
''' </summary>
Public Class MasterFactory

    Public Enum Foto_Attribute
        Ablauf = 1
        Leistung = 2
    End Enum

End Class

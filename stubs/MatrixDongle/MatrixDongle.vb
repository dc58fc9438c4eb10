' Stand-in for the MatrixDongle API, the interface of the hardware dongle (a device that can't be
' had here). It finds no dongle, so the licence check of SoftwareStatus runs as without one.

Public Class MatrixDongle

    ''' <summary>
    ''' The number of dongles attached: always 0.
    ''' </summary>
    Public Shared Function Number_of_Dongles() As Short
        Return 0
    End Function

End Class

''' <summary>
''' Engine loops until the private flag yDa is True, then marks DevicePresent.
''' </summary>
Module NewActive
    Private yDa As Boolean = False
    Private DevicePresent As Boolean = False

    Public Sub Engine()
        Do
            If yDa Then DevicePresent = True
        Loop Until yDa
    End Sub
End Module

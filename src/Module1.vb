''' <summary>
''' Pictures picked in Form2 from outside images/ are shrunk here before they are saved there.
''' </summary>
Module Module1
    ''' <summary>Full-screen backgrounds: at most the size of the main screen.</summary>
    Public Function GetMinPic(ByVal img As Image) As Image
        Return MinPic(img, Screen.PrimaryScreen.Bounds.Width, Screen.PrimaryScreen.Bounds.Height)
    End Function

    ''' <summary>Small pictures (prize pictures, buttons, logos): at most 800 x 800.</summary>
    Public Function GetMinPic1(ByVal img As Image) As Image
        Return MinPic(img, 800, 800)
    End Function

    ''' <summary>
    ''' A copy that keeps the proportions and fits maxWidth x maxHeight (a smaller picture keeps its
    ''' size). The source is disposed, so the picked file is not left locked.
    ''' </summary>
    Private Function MinPic(ByVal img As Image, ByVal maxWidth As Integer, ByVal maxHeight As Integer) As Image
        Dim scale As Double = Math.Min(1, Math.Min(maxWidth / img.Width, maxHeight / img.Height))
        Dim pic As New Bitmap(img, Math.Max(1, CInt(img.Width * scale)), Math.Max(1, CInt(img.Height * scale)))
        img.Dispose()
        Return pic
    End Function
End Module

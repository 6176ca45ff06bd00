''' <summary>The program's art, read from the Images folder beside the program.</summary>
Module DDImgLst
    ''' <summary>
    ''' Art names resolve inside the Images folder of the application's base directory, whatever the
    ''' current working directory is.
    ''' </summary>
    Private Function ArtPath(ByVal Name As String) As String
        Return IO.Path.Combine(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Images"), Name)
    End Function

    Public Function LoadImg(ByVal Name As String) As Image
        ' The file is read whole into memory and closed at once, so the returned image decodes
        ' from the in-memory copy.
        Return Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(ArtPath(Name))))
    End Function

    Public Function LoadIco(ByVal Name As String) As Icon
        Return New Icon(New IO.MemoryStream(IO.File.ReadAllBytes(ArtPath(Name))))
    End Function
End Module

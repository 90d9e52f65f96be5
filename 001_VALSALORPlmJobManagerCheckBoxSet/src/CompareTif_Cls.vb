''' <summary>
''' Holds three TIFF path strings, one merge path and two extension paths, set together by the
''' constructor and writable afterwards through public properties.
''' </summary>
Friend Class CompareTif_Cls
    Public Sub New(ByVal mergeTiff_DPNE_p As String, _
                   ByVal extention1Tiff_DPNE_p As String, _
                   ByVal extention2Tiff_DPNE_p As String)

        mergeTiff_DPNE = mergeTiff_DPNE_p
        extention1Tiff_DPNE = extention1Tiff_DPNE_p
        extention2Tiff_DPNE = extention2Tiff_DPNE_p

    End Sub

    ''' <summary>
    ''' The empty default is always overwritten by the constructor, even when the argument passed is
    ''' Nothing.
    ''' </summary>
    Public Property mergeTiff_DPNE As String = ""
    Public Property extention1Tiff_DPNE As String = ""
    Public Property extention2Tiff_DPNE As String = ""

End Class ' CompareTif_Cls

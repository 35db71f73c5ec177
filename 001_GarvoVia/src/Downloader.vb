Public Structure Downloader
    Dim 域名 As String
    Dim getInfo As getInfo
    ''' <summary>
    ''' Pairs a site's 域名 with the getInfo handler that reads that site's pages.
    ''' </summary>
    Sub New(ByVal 域名 As String, ByVal getInfo As getInfo)
        Me.域名 = 域名
        Me.getInfo = getInfo
    End Sub

End Structure

''' <summary>
''' A site handler: reads the page at url and returns its VideoInfo.
''' </summary>
Public Delegate Function getInfo(ByVal url As String, ByVal from As FromType) As VideoInfo

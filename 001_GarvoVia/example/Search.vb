' Usage: mono Search.exe WORDS [START=1] [AnyQuality|HighQuality] [Any|Short|Medium|Long]
' Searches through VideoSearch.YouTube_StartSearch and prints each result, TotalResults and StatusCode.
Imports GarvoVia

Module Search
    Sub Main(ByVal a As String())
        Dim s As New VideoSearch
        Dim r As SearchInfo() = s.YouTube_StartSearch(a(0), If(a.Length > 1, CInt(a(1)), 1),
            If(a.Length > 2, [Enum].Parse(GetType(SearchVideoQualityType), a(2), True), SearchVideoQualityType.AnyQuality),
            If(a.Length > 3, [Enum].Parse(GetType(SearchVideoDuration), a(3), True), SearchVideoDuration.Any))
        For Each i As SearchInfo In If(r, New SearchInfo() {})
            Console.WriteLine("{0}" & vbLf & "  link id: {1}" & vbLf & "  thumbnail: {2}" & vbLf & "  date: {3}" & vbLf & "  {4}", i.Title, i.Link, i.ImageUrl, i.PubDate, i.Desc)
        Next
        Console.WriteLine("TotalResults: {0}" & vbLf & "StatusCode: {1}", s.TotalResults, s.StatusCode)
    End Sub
End Module

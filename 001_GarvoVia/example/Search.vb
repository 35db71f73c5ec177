' Usage: mono Search.exe WORDS [START=1] [AnyQuality|HighQuality] [Any|Short|Medium|Long]
' Searches through VideoSearch.YouTube_StartSearch and prints each result, TotalResults and StatusCode.
Imports GarvoVia

''' <summary>
''' Runs one search from the command-line arguments and prints each result, then the searcher's
''' TotalResults and StatusCode. Missing optional arguments fall back to start 1, AnyQuality and Any
''' duration.
''' </summary>
Module Search
    Sub Main(ByVal args As String())
        Dim searcher As New VideoSearch
        Dim results As SearchInfo() = searcher.YouTube_StartSearch(args(0), If(args.Length > 1, CInt(args(1)), 1),
            If(args.Length > 2, [Enum].Parse(GetType(SearchVideoQualityType), args(2), True), SearchVideoQualityType.AnyQuality),
            If(args.Length > 3, [Enum].Parse(GetType(SearchVideoDuration), args(3), True), SearchVideoDuration.Any))
        ' A null result array is treated as empty, so the totals still print.
        For Each info As SearchInfo In If(results, New SearchInfo() {})
            Console.WriteLine("{0}" & vbLf & "  link id: {1}" & vbLf & "  thumbnail: {2}" & vbLf & "  date: {3}" & vbLf & "  {4}", info.Title, info.Link, info.ImageUrl, info.PubDate, info.Desc)
        Next
        Console.WriteLine("TotalResults: {0}" & vbLf & "StatusCode: {1}", searcher.TotalResults, searcher.StatusCode)
    End Sub
End Module

''' <summary>
''' Named integer codes for download, search, window and conversion states.
''' </summary>
Public Enum Position_Download
    Status = 0
    FileName = 1
    Progress = 2
End Enum

Public Enum DownloadStatus
    Requesting = 0
    Downloading = 1
    Complete = 2
    [Stop] = 3
    [Error] = 4
    Waitting = 5
    Convert = 6
End Enum

Public Enum DownloadFrom
    Download = 0
    Search = 1
End Enum

Public Enum SearchStatus
    UnDownload = 0
    Download = 1
End Enum

Public Enum FrmMainStatus
    Normal = 0
    Min = 1
    Hide = 2
End Enum

''' <summary>
''' Values line up with DownloadStatus: Complete is 2, Error is 4 and converting is 6.
''' </summary>
Public Enum ConvertStatus
    Complete = 2
    [Error] = 4
    Converting = 6
End Enum

' The form lets the user choose an audio conversion format, its bit rate, encoder, sample rate,
' channels and an output folder, and keeps them in the shared Config_ values. On first load,
' formats are read from an embedded formats.xml resource into the mySetting and myInitSetting
' arrays. The format combo box is filled in the same order, so its index doubles as the array
' index. Choosing a format refills the four option lists from myInitSetting and shows the defaults
' from mySetting. Load then lays the saved configuration over those defaults, and OK saves and
' closes.
Imports System.Xml
Public Class frmAdv
    Dim formatXML As New XmlDocument
    Dim Node As XmlNodeList
    ''' <summary>
    ''' Keeps Init_Format from rebuilding the arrays and appending the format list again when this
    ''' form instance is loaded a second time.
    ''' </summary>
    Dim isInitFormat As Boolean = False

    Public Sub save()
        Try
            Dim btr, c_chn, smpr, cdeName As String
            Dim cvPath As String = txtConvertDirectory.Text.Trim
            ' The combo index equals the array index because Init_Format adds items in array
            ' order. It is saved as Config_ConvertAudioParmID and restored on load.
            Dim cdeId As Short = cbbFormats.SelectedIndex

            smpr = cbb_A_SampleRate.Text
            c_chn = cbb_A_Channel.Text
            btr = cbb_A_BitRate.Text
            cdeName = cbb_A_Encoder.Text

            Config_ConvertAudioParmID = cdeId
            Config_ConvertAudioSampleRate = smpr
            Config_ConvertAudioChannel = c_chn
            Config_ConvertAudioEncoder = cdeName
            Config_ConvertAudioBitRate = btr
            Config_ConvertAdvDontAskMe = cbDontAskMe.Checked
            Config_ConvertPath = cvPath
            ' The extension comes from the selected format's entry rather than from a control on
            ' the form.
            Config_ConvertAudioExtName = mySetting(cbbFormats.SelectedIndex).Setting_ExtName

            ' Called only after every Config_ field above has been assigned.
            SaveConfig()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.MyClick
        Try
            ' Settings are saved before closing, and My Music is reloaded only when that tab is
            ' the current one.
            save()
            Me.Close()
            If (frmMain.CurrentTab = frmMain.TabStatus.MyMusic) Then
                frmMain.LoadMyMusic()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.MyClick
        Me.Close()
    End Sub

    Sub Init_Format(ByVal cbbFormat As ComboBox)
        Try
            Dim xmlStream As IO.Stream = System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("YouTube_To_MP3.formats.xml")
            formatXML.Load(xmlStream)
            Node = formatXML.DocumentElement.SelectNodes("FormatInfo")
            Dim i As Short
            For i = 0 To Node.Count - 1
                ' Both arrays grow by one entry for each FormatInfo node, so index i stays aligned
                ' with the combo item added below.
                ReDim Preserve mySetting(i)
                mySetting(i) = New ConvertSetting
                ReDim Preserve myInitSetting(i)
                myInitSetting(i) = New InitSetting

                Dim nodeItem As XmlNode = Node.Item(i)
                ' Item returns the first child element with that name. A missing child makes
                ' InnerText throw, the Catch logs it, and the loop stops with only the earlier
                ' formats loaded.
                mySetting(i).Setting_Name = nodeItem.Item("Name").InnerText.Trim
                mySetting(i).Setting_Description = nodeItem.Item("Description").InnerText.Trim
                cbbFormat.Items.Add(mySetting(i).Setting_Name)
                mySetting(i).Setting_ExtName = nodeItem.Item("ExtName").InnerText.Trim

                ' myInitSetting keeps the full comma-separated list, while mySetting keeps only
                ' its first entry as the default. For example, "128,192,320" yields three choices
                ' with a default of "128".
                myInitSetting(i).Setting_AudioBitRate = nodeItem.Item("AudioBitRate").InnerText.Trim
                mySetting(i).Setting_AudioBitRate = mySplit(myInitSetting(i).Setting_AudioBitRate)

                myInitSetting(i).Setting_AudioSampleRate = nodeItem.Item("AudioSampleRate").InnerText.Trim
                mySetting(i).Setting_AudioSampleRate = mySplit(myInitSetting(i).Setting_AudioSampleRate)

                myInitSetting(i).Setting_AudioChannel = nodeItem.Item("AudioChannels").InnerText.Trim
                mySetting(i).Setting_AudioChannel = mySplit(myInitSetting(i).Setting_AudioChannel)

                myInitSetting(i).Setting_AudioEncoder = nodeItem.Item("AudioEncoder").InnerText.Trim
                mySetting(i).Setting_AudioEncoder = mySplit(myInitSetting(i).Setting_AudioEncoder)
                nodeItem = Nothing
            Next
            ' Setting the index raises SelectedIndexChanged, which already runs Init_Details. Init
            ' then clears and refills the four lists once more.
            cbbFormat.SelectedIndex = 0
            Init()
        Catch ex As Exception
            Log(ex.ToString, True)
        End Try
    End Sub

    Function mySplit(ByVal value As String) As String
        ' Returns the text before the first comma, or the whole value when it has no comma.
        Dim parts As Object = Split(value, ",")
        Return parts(0)
    End Function

    Sub myInit(ByVal cbb As ComboBox, ByVal str As String)
        Try
            Dim parts As Object = Split(str, ",")
            Dim i As Short
            ' Adds one item for each comma-separated piece, including empty ones, so "a,,b" gives
            ' three items with a blank one in the middle.
            For i = 0 To UBound(parts)
                cbb.Items.Add(parts(i))
            Next
        Catch ex As Exception
            Log(ex.ToString, True)
        End Try
    End Sub

    Sub Init()
        Try
            ' Clearing first stops a format change from appending to the previous format's lists.
            Me.cbb_A_Channel.Items.Clear()
            Me.cbb_A_Encoder.Items.Clear()
            Me.cbb_A_SampleRate.Items.Clear()
            Me.cbb_A_BitRate.Items.Clear()

            Dim id As Short = Me.cbbFormats.SelectedIndex
            myInit(Me.cbb_A_Channel, myInitSetting(id).Setting_AudioChannel)
            myInit(Me.cbb_A_Encoder, myInitSetting(id).Setting_AudioEncoder)
            myInit(Me.cbb_A_SampleRate, myInitSetting(id).Setting_AudioSampleRate)
            myInit(Me.cbb_A_BitRate, myInitSetting(id).Setting_AudioBitRate)
        Catch ex As Exception
            Log(ex.ToString, True)
        End Try
    End Sub

    Sub Init_Details()
        Try
            Init()
            With mySetting(cbbFormats.SelectedIndex)
                Me.cbb_A_BitRate.Text = .Setting_AudioBitRate
                Me.cbb_A_Encoder.Text = .Setting_AudioEncoder
                Me.cbb_A_SampleRate.Text = .Setting_AudioSampleRate
                Me.cbb_A_Channel.Text = .Setting_AudioChannel
            End With
        Catch ex As Exception
            Log(ex.ToString, True)
        End Try
    End Sub

    Private Sub frmAdv_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            If Not isInitFormat Then
                Init_Format(cbbFormats)
                isInitFormat = True
            End If
            ' Defaults are shown first and then overwritten by the saved values below.
            Init_Details()
            If (Config_ConvertAdvDontAskMe) Then
                cbDontAskMe.Checked = True
            Else
                cbDontAskMe.Checked = False
            End If
            ' When this index differs from the current one, the change event resets the four boxes
            ' to defaults. That is why the saved Text values are assigned after it.
            cbbFormats.SelectedIndex = Config_ConvertAudioParmID
            cbb_A_BitRate.Text = Config_ConvertAudioBitRate
            cbb_A_Encoder.Text = Config_ConvertAudioEncoder
            cbb_A_SampleRate.Text = Config_ConvertAudioSampleRate
            cbb_A_Channel.Text = Config_ConvertAudioChannel
            txtConvertDirectory.Text = Config_ConvertPath.Trim
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cbbFormats_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbbFormats.SelectedIndexChanged
        Init_Details()
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBrowse.Click
        Dim str As String = ShowFolderBrowserDialog()
        If (str = "") Then
            Return
        End If

Tiep:
        ' The GoTo loop re-prompts until the chosen folder is writable or the dialog returns an
        ' empty path.
        If (FolderCanWrite(str) = False) Then
            myMsgBox(Lang.msg14, frmConfirmationOKonly.Stly.ErrorImage)
            str = ShowFolderBrowserDialog()
            If (str = "") Then
                Return
            End If
            GoTo Tiep
        End If

        If (str = "") Then
            Return
        End If
        Me.txtConvertDirectory.Text = str

    End Sub

End Class

''' <summary>
''' Holds the program's user-interface strings as public module fields, starting with built-in
''' English text, and offers ReadLanguage to replace them from an embedded XML file and push the new
''' text onto the forms. ReadLanguage first copies every attribute of each section element (tab,
''' listview, button, option, adv, close, menu, reg, msg, status) into the matching field. It then
''' writes those fields onto frmMain and the dialogs and re-lays out controls whose width depends on
''' the text. ChangeButtohPosition is the shared helper that right-aligns a dialog's row of buttons
''' after their captions change. Language and LanguageImage are parallel arrays, so the same index
''' gives a language's display name and its flag image.
''' </summary>
Module Lang
    Public Language() As String = {"English", "French", "German", "Italian", "Spanish"}
    ''' <summary>
    ''' Must stay in the same order and length as Language (five entries each), because an index
    ''' into one is used for the other.
    ''' </summary>
    Public LanguageImage() As Image = {My.Resources.flag_en, My.Resources.flag_fr, My.Resources.flag_de, My.Resources.flag_it, My.Resources.flag_es}


    'frmMain tabs
    Public tabDownload As String = "Download"
    Public tabMusic As String = "My music"
    Public tabSearch As String = "Search"

    'listview column
    Public listFileName As String = "File Name"
    Public listPorgress As String = "Progress"
    Public listSize As String = "Size"
    Public listDuration As String = "Duration"


    'Buttons
    Public btnOk As String = "OK"
    Public btnCancel As String = "Cancel"
    Public btnClose As String = "Close"
    Public btnYes As String = "Yes"
    Public btnNo As String = "No"
    Public btnRegister As String = "Register"
    Public btnOrder As String = "Order Now"
    Public btnLater As String = "Later"
    Public btnStart As String = "Start"
    Public btnAddLocalFile As String = "Add local file"
    Public btnRemove As String = "Remove"
    Public btnOpen As String = "Open folder"
    Public btnAdvanced As String = "Advanced"

    'options
    Public oText As String = "Options"
    Public o1 As String = "Confirm before removing download tasks"
    Public o2 As String = "Confirm before deleteing files from my music"
    Public o3 As String = "Play sound when task finished"
    Public o4 As String = "Prompt a window when close the program."

    'Advanced Settings
    Public aText As String = "Advanced Setting"
    Public aOutput As String = "Output"
    Public aProfile As String = "Profile"
    Public aSampleRate As String = "Sample Rate(Hz):"
    Public aChannel As String = "Channel:"
    Public aEncoder As String = "Encoder:"
    Public aBitRate As String = "Bit Rate(kbps):"
    Public aDontAskMe As String = "Don't ask me again"

    'Main Form  close action
    Public cText As String = "Close Button Action"
    Public cMin As String = "Minimize to system tray"
    Public cExit As String = "Exit program"


    'menu
    Public mAddLocalFiles As String = "Add local files..."
    Public mPlay As String = "Play"
    Public mShowLog As String = "Show log..."
    Public mAddToDownload As String = "Add to download"
    Public mOpen As String = "Open link"
    Public mDelete As String = "Delete"
    Public mRename As String = "Rename"
    Public mRegister As String = "Register..."
    Public mHomePage As String = "Home page"
    Public mUpdate As String = "Check for updates"
    Public mAbout As String = "About"
    Public mSupport As String = "Support"
    Public mShowMainWindow As String = "Show Main Window"
    Public mExit As String = "Exit"
    Public mLanguage As String = "Language"

    'REG
    Public rDesc As String = "Registration can enable you to use full function of the software and keep you informed about upgrades, new information of our products."
    Public rEmail As String = "1. E-mail Address:"
    Public rLicense As String = "2. Registration Code:"
    Public rRegistredfor As String = "Registered for"
    ''' <summary>
    ''' The # splits the message into parts; ReadLanguage only turns the # in msg13 into line
    ''' breaks, so this one is left as it is there.
    ''' </summary>
    Public rInvalidEmail As String = "Invalid Email address!#Please make sure you enter a correct E-mail address."
    Public rInvalidLicense As String = "Invalid registeration code!"
    Public rUnregistered As String = "Unregistred"

    'msg
    Public msg1 As String = "Confirm"
    Public msg2 As String = "Log"
    Public msg3 As String = "Total Count:"
    Public msg4 As String = "Total Size:"
    Public msg5 As String = "Example:"
    Public msg6 As String = "Click here to show main window again"


    Public msg7 As String = "Are you sure to delete the task?"
    Public msg8 As String = "Do you really should delete # file(s) on your hard drive?"
    Public msg9 As String = "Add YouTube videos..."
    Public msg10 As String = "You are using the latest version!"
    Public msg11 As String = "Trial copy reminder"
    Public msg12 As String = "Output music will be limited to 30% with trial version"
    ''' <summary>
    ''' Each # becomes a line break when ReadLanguage puts this text on frmUnregNote.
    ''' </summary>
    Public msg13 As String = "Purchase Benefits:#1. Get Registration Key Immediately!#2. Remove all limitations of trial version. #3. FREE lifetime and priority email support.#4. 30-day money back guarantee."
    Public msg14 As String = "The directory you selected is read-only, please try others."

    'status text
    Public sError As String = "Error"
    Public sComplete As String = "Complete"
    Public sConverting As String = "Converting"
    Public sRequesting As String = "Requesting"


    ''' <summary>
    ''' Right-aligns up to three buttons along one row, working leftwards: button1 sits 15 pixels in
    ''' from the form's right edge, and each later button sits 5 pixels left of the one before. For
    ''' example, with a form width of 400 and buttons 80, 80 and 90 wide, the lefts are 305, 220 and
    ''' 125. Passing button3 needs button2 as well, because button3's position is computed from
    ''' button2.Left.
    ''' </summary>
    Public Sub ChangeButtohPosition(ByVal form As Form, ByVal button1 As UC_Button, Optional ByVal button2 As UC_Button = Nothing, Optional ByVal button3 As UC_Button = Nothing)
        button1.Left = form.Width - button1.Width - 15
        If button2 IsNot Nothing Then
            button2.Left = button1.Left - button2.Width - 5
        End If

        If button3 IsNot Nothing Then
            ' button2 must not be Nothing here; a call that passes button3 alone throws at this
            ' line.
            button3.Left = button2.Left - button3.Width - 5
        End If
    End Sub

    ''' <summary>
    ''' Loads the language file and applies it. Steps must run in this order: all fields are filled
    ''' first, then the forms are updated from those fields. Any missing resource, element or
    ''' attribute throws. Control then goes straight to the Catch, so fields read before the failure
    ''' take the new language, later ones keep their old text, and none of the form updates below
    ''' the failure point happen.
    ''' </summary>
    Public Sub ReadLanguage(ByVal LanguageName As String)

        Try
            Dim xDoc As New Xml.XmlDocument
            ' The resource name is built from the argument, so ReadLanguage("French") loads
            ' YouTube_To_MP3.French.xml embedded in this assembly. If no resource of that name
            ' exists, no stream is returned and loading fails into the Catch.
            xDoc.Load(Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("YouTube_To_MP3." & LanguageName & ".xml"))

            Dim xNode As Xml.XmlNode

            ''''''tab
            xNode = xDoc.DocumentElement.SelectSingleNode("tab")

            ' An absent attribute gives Nothing, and reading InnerText on it throws. Trim strips
            ' the whitespace around each value.
            tabDownload = xNode.Attributes("tabDownload").InnerText.Trim
            tabMusic = xNode.Attributes("tabMusic").InnerText.Trim
            tabSearch = xNode.Attributes("tabSearch").InnerText.Trim

            ''''''listview
            xNode = xDoc.DocumentElement.SelectSingleNode("listview")

            listFileName = xNode.Attributes("listFileName").InnerText.Trim
            listPorgress = xNode.Attributes("listPorgress").InnerText.Trim
            listSize = xNode.Attributes("listSize").InnerText.Trim
            listDuration = xNode.Attributes("listDuration").InnerText.Trim

            ''''''button
            xNode = xDoc.DocumentElement.SelectSingleNode("button")

            ' btnOk is not read from the file, so it keeps whatever value it already has; only the
            ' other button captions change with the language.
            btnCancel = xNode.Attributes("btnCancel").InnerText.Trim
            btnClose = xNode.Attributes("btnClose").InnerText.Trim
            btnYes = xNode.Attributes("btnYes").InnerText.Trim
            btnNo = xNode.Attributes("btnNo").InnerText.Trim
            btnRegister = xNode.Attributes("btnRegister").InnerText.Trim
            btnOrder = xNode.Attributes("btnOrder").InnerText.Trim
            btnLater = xNode.Attributes("btnLater").InnerText.Trim
            btnStart = xNode.Attributes("btnStart").InnerText.Trim
            btnAddLocalFile = xNode.Attributes("btnAddLocalFile").InnerText.Trim
            btnRemove = xNode.Attributes("btnRemove").InnerText.Trim
            btnOpen = xNode.Attributes("btnOpen").InnerText.Trim
            btnAdvanced = xNode.Attributes("btnAdvanced").InnerText.Trim

            'options
            xNode = xDoc.DocumentElement.SelectSingleNode("option")

            oText = xNode.Attributes("oText").InnerText.Trim
            o1 = xNode.Attributes("o1").InnerText.Trim
            o2 = xNode.Attributes("o2").InnerText.Trim
            o3 = xNode.Attributes("o3").InnerText.Trim
            o4 = xNode.Attributes("o4").InnerText.Trim

            'Advanced Settings
            xNode = xDoc.DocumentElement.SelectSingleNode("adv")

            aText = xNode.Attributes("aText").InnerText.Trim
            aOutput = xNode.Attributes("aOutput").InnerText.Trim
            aProfile = xNode.Attributes("aProfile").InnerText.Trim
            aSampleRate = xNode.Attributes("aSampleRate").InnerText.Trim
            aChannel = xNode.Attributes("aChannel").InnerText.Trim
            aEncoder = xNode.Attributes("aEncoder").InnerText.Trim
            aBitRate = xNode.Attributes("aBitRate").InnerText.Trim
            aDontAskMe = xNode.Attributes("aDontAskMe").InnerText.Trim

            'Main Form  close action
            xNode = xDoc.DocumentElement.SelectSingleNode("close")

            cText = xNode.Attributes("cText").InnerText.Trim
            cMin = xNode.Attributes("cMin").InnerText.Trim
            cExit = xNode.Attributes("cExit").InnerText.Trim

            'menu
            xNode = xDoc.DocumentElement.SelectSingleNode("menu")

            mAddLocalFiles = xNode.Attributes("mAddLocalFiles").InnerText.Trim
            mPlay = xNode.Attributes("mPlay").InnerText.Trim
            mShowLog = xNode.Attributes("mShowLog").InnerText.Trim
            mAddToDownload = xNode.Attributes("mAddToDownload").InnerText.Trim
            mOpen = xNode.Attributes("mOpen").InnerText.Trim
            mDelete = xNode.Attributes("mDelete").InnerText.Trim
            mRename = xNode.Attributes("mRename").InnerText.Trim
            mRegister = xNode.Attributes("mRegister").InnerText.Trim
            mHomePage = xNode.Attributes("mHomePage").InnerText.Trim
            mUpdate = xNode.Attributes("mUpdate").InnerText.Trim
            mAbout = xNode.Attributes("mAbout").InnerText.Trim
            mSupport = xNode.Attributes("mSupport").InnerText.Trim
            mShowMainWindow = xNode.Attributes("mShowMainWindow").InnerText.Trim
            mExit = xNode.Attributes("mExit").InnerText.Trim
            mLanguage = xNode.Attributes("mLanguage").InnerText.Trim

            'reg

            xNode = xDoc.DocumentElement.SelectSingleNode("reg")

            rDesc = xNode.Attributes("rDesc").InnerText.Trim
            rEmail = xNode.Attributes("rEmail").InnerText.Trim
            rLicense = xNode.Attributes("rLicense").InnerText.Trim
            ' The XML attribute name is rRegisteredfor even though the field is spelled
            ' rRegistredfor; a language file must use the attribute spelling read here.
            rRegistredfor = xNode.Attributes("rRegisteredfor").InnerText.Trim
            rInvalidEmail = xNode.Attributes("rInvalidEmail").InnerText.Trim
            rInvalidLicense = xNode.Attributes("rInvalidLicense").InnerText.Trim
            rUnregistered = xNode.Attributes("rUnregistered").InnerText.Trim

            'msg
            xNode = xDoc.DocumentElement.SelectSingleNode("msg")

            msg1 = xNode.Attributes("msg1").InnerText.Trim
            msg2 = xNode.Attributes("msg2").InnerText.Trim
            msg3 = xNode.Attributes("msg3").InnerText.Trim
            msg4 = xNode.Attributes("msg4").InnerText.Trim
            msg5 = xNode.Attributes("msg5").InnerText.Trim
            msg6 = xNode.Attributes("msg6").InnerText.Trim
            msg7 = xNode.Attributes("msg7").InnerText.Trim
            msg8 = xNode.Attributes("msg8").InnerText.Trim
            msg9 = xNode.Attributes("msg9").InnerText.Trim
            msg10 = xNode.Attributes("msg10").InnerText.Trim
            msg11 = xNode.Attributes("msg11").InnerText.Trim
            msg12 = xNode.Attributes("msg12").InnerText.Trim
            msg13 = xNode.Attributes("msg13").InnerText.Trim
            msg14 = xNode.Attributes("msg14").InnerText.Trim

            'status text
            xNode = xDoc.DocumentElement.SelectSingleNode("status")

            sError = xNode.Attributes("sError").InnerText.Trim
            sComplete = xNode.Attributes("sComplete").InnerText.Trim
            sConverting = xNode.Attributes("sConverting").InnerText.Trim
            sRequesting = xNode.Attributes("sRequesting").InnerText.Trim


            '------------------------
            ''update Languages:

            'frmMain

            With frmMain
                ' frmMain and the other dialogs are named by class, so these With blocks change
                ' the default form instances that Visual Basic creates on first use.
                .lbl_tab_download.Text = tabDownload
                .lbl_tab_music.Text = tabMusic
                .lbl_tab_search.Text = tabSearch


                .llAddLocalFile.Text = btnAddLocalFile
                .llRemove.Text = btnRemove
                .btnOpenConvertFolder.Text = btnOpen
                .llAdv.Text = btnAdvanced
                .btnStart.Title = btnStart
                ' The example label is the localized prefix followed directly by WebExample, with
                ' no space added between them.
                .lblExampleUrl.Text = msg5 & WebExample


                'adjust size and position:
                .btnAdd.Left = 5
                .llAddLocalFile.Left = .btnAdd.Left + .btnAdd.Width
                ' Long translations would push the next controls too far right, so a label wider
                ' than 100 pixels gets AutoSize switched off and is clamped to 100; a narrower one
                ' keeps AutoSize so it fits its text.
                If .llAddLocalFile.Width > 100 Then
                    .llAddLocalFile.AutoSize = False
                    .llAddLocalFile.Width = 100
                Else
                    .llAddLocalFile.AutoSize = True
                End If
                .btnRemove.Left = .llAddLocalFile.Left + .llAddLocalFile.Width + 5
                .llRemove.Left = .btnRemove.Left + .btnRemove.Width
                If .llRemove.Width > 100 Then
                    .llRemove.AutoSize = False
                    .llRemove.Width = 100
                Else
                    .llRemove.AutoSize = True
                End If

                ' The same 100-pixel cap is applied before this button's Left is computed, because
                ' the right-alignment on the next line subtracts its width.
                If .btnOpenConvertFolder.Width > 100 Then
                    .btnOpenConvertFolder.AutoSize = False
                    .btnOpenConvertFolder.Width = 100
                Else
                    .btnOpenConvertFolder.AutoSize = True
                End If
                ' Right-aligns the button inside Panel_DownloadOperate with a 5-pixel margin, so
                ' its Left depends on the width just settled above.
                .btnOpenConvertFolder.Left = .Panel_DownloadOperate.Width - .btnOpenConvertFolder.Width - 5
                ' btnStart is pinned 20 pixels from the form's right edge, and the URL panel then
                ' stretches to end 10 pixels before it. With a form 800 wide, btnStart 100 wide
                ' and Panel_URL.Left at 10, btnStart.Left is 680 and the panel width is 660.
                .btnStart.Left = .Width - .btnStart.Width - 20
                .Panel_URL.Width = .btnStart.Left - .Panel_URL.Left - 10
                .llAdv.Left = .Width - .llAdv.Width - 20

                ' The totals are rebuilt from the form's current TotalCount and TotalSize with the
                ' new prefixes, so the counts shown stay the same across a language switch.
                .lblTotalCount.Text = msg3 & " " & CStr(.TotalCount)
                .lblTotalSize.Text = msg4 & " " & Format_Output_Size(.TotalSize, 1)
                .lblTotalCount.Left = 5
                ' lblTotalSize is placed 7 pixels after lblTotalCount using that label's width
                ' after its text was just set, so the count text must be assigned first.
                .lblTotalSize.Left = .lblTotalCount.Left + .lblTotalCount.Width + 7

                With .ListView_Download
                    ' Download columns are picked through Position_Download values, while the My
                    ' music and Search lists below use fixed indexes 0 and 1; reordering those
                    ' columns means changing these indexes.
                    .Columns(Position_Download.FileName).Text = listFileName
                    .Columns(Position_Download.Progress).Text = listPorgress
                End With


                With .ListView_MyMusic
                    .Columns(0).Text = listFileName
                    .Columns(1).Text = listSize
                End With

                With .ListView_Search
                    .Columns(0).Text = listFileName
                End With

                .AddLocalFilesToolStripMenuItem.Text = mAddLocalFiles
                .Play_ToolStripMenuItem.Text = mPlay
                ' Several menu items reuse button captions (btnRemove, btnOpen) or the same menu
                ' string (mPlay twice), so changing one of those fields changes every control that
                ' uses it.
                .RemoveToolStripMenuItem.Text = btnRemove
                .ShowLogToolStripMenuItem.Text = mShowLog
                .OpenFolderToolStripMenuItem.Text = btnOpen
                .AddToDownloadToolStripMenuItem.Text = mAddToDownload
                .OpenToolStripMenuItem1.Text = mOpen
                .PlayToolStripMenuItem.Text = mPlay
                .DeleteToolStripMenuItem.Text = mDelete
                .RenameToolStripMenuItem.Text = mRename
                .OpenFolderToolStripMenuItem1.Text = btnOpen
                .RegisterToolStripMenuItem.Text = mRegister
                .HomePageToolStripMenuItem.Text = mHomePage
                .CommunityToolStripMenuItem.Text = mSupport
                .UpdateToolStripMenuItem.Text = mUpdate
                .AboutToolStripMenuItem.Text = mAbout
                .OpenToolStripMenuItem.Text = mShowMainWindow
                .AboutToolStripMenuItem1.Text = mAbout
                .ExitToolStripMenuItem.Text = mExit
                ' The Options menu item gets "..." appended to the dialog title text, in the same
                ' way the other dialog-opening menu strings already end in "...".
                .OptionsToolStripMenuItem.Text = oText & "..."
                .LanguageToolStripMenuItem.Text = mLanguage
            End With

            'Advanced Settings
            With frmAdv
                .Text = aText
                .MyForm1.Title = aText
                .lbloutput.Text = aOutput
                .lblprofile.Text = aProfile
                .Label9.Text = aSampleRate
                .Label7.Text = aChannel
                .Label8.Text = aEncoder
                .Label6.Text = aBitRate
                .cbDontAskMe.Text = aDontAskMe

                .btnOK.Title = btnOk
                .btnCancel.Title = btnCancel
                ' Cancel is passed as button1 so it ends up rightmost, with OK placed to its left.
                ChangeButtohPosition(frmAdv, .btnCancel, .btnOK)
                ' The checkbox takes the form width left over after both buttons, minus 10 pixels,
                ' so it is sized only after the buttons have their new captions.
                .cbDontAskMe.Width = .Width - .btnOK.Width - .btnCancel.Width - 10
            End With

            'options
            With frmOptions
                .Text = oText
                .MyForm1.Title = oText
                .cb_Download_RemoveAsk.Text = o1
                .cb_Mymusic_DeleteAsk.Text = o2
                .cbDownloadPlaySound.Text = o3
                .cbPrompt.Text = o4
                .btnOK.Title = btnOk
                .btnCancel.Title = btnCancel
                ChangeButtohPosition(frmOptions, .btnCancel, .btnOK)
            End With


            'Main Form  close action
            With frmCloseAction
                .Text = cText
                .MyForm1.Title = cText
                .rbExit.Text = cExit
                .rbMinimize.Text = cMin
                .cbDontAskMe.Text = aDontAskMe

                .btnOK.Title = btnOk
                .btnCancel.Title = btnCancel
                ChangeButtohPosition(frmCloseAction, .btnCancel, .btnOK)
                .cbDontAskMe.Width = .Width - .btnOK.Width - .btnCancel.Width - 10
            End With

            With frmConfirmationOKonly
                .Text = msg1
                .MyForm1.Title = msg1
                .btnOk.Title = btnOk
                ' A single button is placed with the same 15-pixel right margin
                ' ChangeButtohPosition uses, without calling it.
                .btnOk.Left = .Width - .btnOk.Width - 15
            End With


            With frmConfirmationYesNo
                .Text = msg1
                .MyForm1.Title = msg1
                .btnOK.Title = btnYes
                .btnCancel.Title = btnNo
                ' The Yes/No dialog reuses the OK and Cancel controls with Yes and No captions; No
                ' ends up rightmost.
                ChangeButtohPosition(frmConfirmationYesNo, .btnCancel, .btnOK)
            End With


            'log
            With frmLog
                .Text = msg2
                .MyForm1.Title = msg2
                .btnOK.Title = btnClose
                ' The log window's only button shows the Close caption and is right-aligned 15
                ' pixels in from the form's right edge, as on the OK-only dialog.
                .btnOK.Left = .Width - .btnOK.Width - 15
            End With


            'reg
            With frmReg
                .Text = btnRegister
                .MyForm1.Title = btnRegister

                .btnLater.Title = btnLater
                .btnOrder.Title = btnOrder
                .btnReg.Title = btnRegister

                ' Three buttons are laid out here: Later is rightmost, then Order, then Register
                ' on the left.
                ChangeButtohPosition(frmReg, .btnLater, .btnOrder, .btnReg)

                .lblDesc.Text = rDesc
                .Label2.Text = mSupport & ":"
                ' The email link follows the support label 2 pixels after its end, so it moves
                ' with the length of the translated label text.
                .llEmail.Left = .Label2.Left + .Label2.Width + 2

                .Label3.Text = rEmail
                .Label1.Text = rLicense
            End With

            With frmAbout
                .Text = mAbout
                .Label1.Text = mAbout
                .MyForm1.Title = mAbout
            End With

            With frmUnregNote
                .Text = msg11
                .MyForm1.Title = msg11
                .Label1.Text = msg12
                ' Turns each # in msg13 into a line break so the purchase benefits show as
                ' separate lines.
                .Label2.Text = msg13.Replace("#", vbCrLf)

                .btnLater.Title = btnLater
                .btnOrder.Title = btnOrder
                .btnReg.Title = btnRegister

                ' Uses the same three-button order as frmReg: Later on the right, then Order, then
                ' Register.
                ChangeButtohPosition(frmUnregNote, .btnLater, .btnOrder, .btnReg)
            End With
        Catch ex As Exception
            ' The full exception text goes to Log with True as the second argument, and the method
            ' returns without rethrowing, so a failed language load leaves the program running
            ' with mixed text.
            Log(ex.ToString, True)
        End Try


    End Sub
End Module

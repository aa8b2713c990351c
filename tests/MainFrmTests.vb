' Drives the windows as a user does, under an X server. Every dialog the code opens is answered by
' OnDialog, so no test waits for a person.
Public Class MainFrmTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test gets its own random temp folder,
    ''' and Dispose removes it with everything in it.
    ''' </summary>
    Private ReadOnly Dir As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    ''' <summary>
    ''' Each polling timer is kept here so Dispose can stop it; a timer whose dialog never appeared
    ''' would otherwise go on ticking.
    ''' </summary>
    Private ReadOnly Timers As New List(Of Windows.Forms.Timer)
    Private Frm As MainFrm
    Private OpenSeen As String

    ''' <summary>
    ''' The serialized layout (LF line ends, four-space indent) is what XML_SAVE is expected to
    ''' reproduce after the root, so Save tests compare against the tail of this string.
    ''' </summary>
    Private Const Lang As String = "<?xml version=""1.0"" encoding=""utf-8""?>" & vbLf & "<DorrivikLang>" & vbLf &
        "    <Hello>Hello world</Hello>" & vbLf & "    <Bye>Good bye</Bye>" & vbLf & "</DorrivikLang>"

    ' Starts the main window as the program does; the Open dialog it shows at once is cancelled.
    Private Sub Start(Optional ByVal lcid As Integer = 1033)
        ' The window picks its language from the UI culture current while it is built and shown;
        ' the caller's culture is kept so it can be restored afterwards.
        Dim ui As CultureInfo = Thread.CurrentThread.CurrentUICulture
        Thread.CurrentThread.CurrentUICulture = New CultureInfo(lcid)
        ' The handler must be queued before Show, because the Open dialog is shown modally during
        ' Show and Show would not return until it closes.
        OnDialog(Sub(d)
                     OpenSeen = d.Text
                     d.Close()
                 End Sub)
        ' A second Start in one test replaces the window, so only one MainFrm stays open for
        ' OnDialog to scan past.
        If Frm IsNot Nothing Then Frm.Close()
        Frm = New MainFrm()
        Frm.Show()
        ' Lets pending messages run so the window's state is settled before the test asserts on
        ' it.
        Application.DoEvents()
        Thread.CurrentThread.CurrentUICulture = ui
    End Sub

    ' Runs act on the next modal dialog once the code under test shows it.
    Private Sub OnDialog(ByVal act As Action(Of Form))
        ' A WinForms timer ticks on the UI thread, including inside a modal dialog's own message
        ' loop, which is how act runs while the code under test is blocked in the dialog.
        Dim t As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each d As Form In Application.OpenForms
                                   ' The main window is not modal, so only the dialog matches;
                                   ' stopping first and leaving the loop makes each OnDialog
                                   ' answer exactly one dialog.
                                   If d.Modal AndAlso d.Visible Then
                                       t.Stop()
                                       act(d)
                                       Exit For
                                   End If
                               Next
                           End Sub
        Timers.Add(t)
        t.Start()
    End Sub

    ' The message a message box shows, read from its own text fields; the box is closed.
    Private Sub OnMessage(ByVal seen As Action(Of String))
        OnDialog(Sub(d)
                     ' Every private string field of the box is handed to seen, so callers receive
                     ' the message among other strings; that is why the tests append them and
                     ' check with Contains.
                     For Each fi As FieldInfo In d.GetType().GetFields(BindingFlags.NonPublic Or BindingFlags.Instance)
                         If fi.FieldType Is GetType(String) Then seen(CStr(fi.GetValue(d)))
                     Next
                     d.Close()
                 End Sub)
    End Sub

    Private Sub Run(ByVal name As String, ByVal file As String)
        ' Calls a private MainFrm method by name with a file path, skipping the file dialogs; an
        ' exception it throws arrives wrapped in TargetInvocationException.
        GetType(MainFrm).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Frm, {file})
    End Sub

    Private Function Load(ByVal xml As String) As String
        ' A random name means each call writes a new file, which the cancel test relies on when it
        ' counts files.
        Dim file As String = Path.Combine(Dir, Path.GetRandomFileName() & ".xml")
        System.IO.File.WriteAllText(file, xml)
        Run("XML_LOAD", file)
        Return file
    End Function

    Private Function Saved(ByVal file As String) As String
        ' Carriage returns are dropped so the comparison holds whichever line ending the save
        ' writes.
        Return System.IO.File.ReadAllText(file).Replace(vbCr, "")
    End Function

    Private Function Rows() As String
        ' Each row becomes "text=element", for example "Good bye=Bye", joined by semicolons; an
        ' empty list gives an empty string.
        Return String.Join(";", From r As ListViewItem In Frm.LV.Items Select r.SubItems(0).Text & "=" & r.SubItems(1).Text)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Timers go first so none fires on a closing window; the folder goes last, after the
        ' window has let go of its files.
        Timers.ForEach(Sub(t) t.Dispose())
        If Frm IsNot Nothing Then Frm.Close()
        Directory.Delete(Dir, True)
    End Sub

    <Fact>
    Public Sub Start_OpensInTheUiLanguageWithTheOpenDialogOverIt()
        Start()
        Assert.Equal("Open", OpenSeen)
        Assert.StartsWith("Dorrivik XML Editor - language file/setting file edit program v", Frm.Text)
        Assert.True(Frm.EnglishToolStripMenuItem.Checked)
        ' 1042 rebuilds the window in Korean, changing the title, the checked menu item and the
        ' menu texts.
        Start(1042)
        Assert.StartsWith("syletec XML 에디터", Frm.Text)
        Assert.True(Frm.KoreanToolStripMenuItem.Checked)
        Assert.Equal("열기", Frm.OpenToolStripMenuItem.Text)
    End Sub

    <Theory>
    <InlineData("DorrivikLang", "DorrivikLang")>
    <InlineData("DorrivikSettings", "DorrivikSettings")>
    <InlineData("Other", "UnknownStartElement")>
    Public Sub Open_ListsEachElementAndShowsTheRoot(ByVal root As String, ByVal shown As String)
        Start()
        Load(Lang.Replace("DorrivikLang", root))
        Assert.Contains("Good bye=Bye", Rows())
        Assert.Equal(shown, Frm.DocToolStripMenuItem.Text)
        Dim before As String = Rows()
        ' Cancelling the Open dialog must leave the loaded rows untouched.
        OnDialog(Sub(d) d.Close())
        Frm.OpenToolStripMenuItem.PerformClick()
        Assert.Equal(before, Rows())
        ' Repeated names each get their own row in file order, and both empty and self-closing
        ' elements give empty text.
        Load("<DorrivikLang><A>x</A><A>y</A><B/><B></B></DorrivikLang>")
        Assert.Equal("x=A;y=A;=B;=B", Rows())
    End Sub

    <Fact>
    Public Sub Open_MalformedFileKeepsTheRowsBeforeTheFaultAndReportsIt()
        Start()
        Dim message As String = ""
        OnMessage(Sub(s) message &= s)
        ' The stray "<&" makes the document fail after Bye has closed, so both rows read before it
        ' stay and the error arrives as a message box.
        Load(Lang.Replace("</DorrivikLang>", "<&/DorrivikLang>"))
        Assert.Equal("Hello world=Hello;Good bye=Bye", Rows())
        Assert.Contains("XML_LOAD_ERROR :", message)
    End Sub

    <Fact>
    Public Sub SelectRow_PutsItsTextInTheEditBox()
        Start()
        Load(Lang)
        Frm.LV.Items(1).Selected = True
        Assert.Equal("Good bye", Frm.ModTextBox.Text)
    End Sub

    <Fact>
    Public Sub Modify_WritesTheSelectedRowAndMovesOnWhenTicked()
        Start()
        Load(Lang)
        ' Unticked, the edited row stays selected at 0; ticked, the write moves selection to row 1
        ' and loads its text into the edit box.
        Frm.LV.Items(0).Selected = True
        Frm.ModTextBox.Text = "Hi"
        Frm.ModButton.PerformClick()
        Assert.Equal("Hi=Hello;Good bye=Bye", Rows())
        Assert.Equal(0, Frm.SelIndex)
        Frm.ModCheckBox.Checked = True
        Frm.ModTextBox.Text = "Hey"
        Frm.ModButton.PerformClick()
        Assert.Equal("Hey=Hello;Good bye=Bye", Rows())
        Assert.Equal(1, Frm.SelIndex)
        Assert.Equal("Good bye", Frm.ModTextBox.Text)
    End Sub

    <Fact>
    Public Sub Modify_ChangesNothingWithNoRowSelected()
        Start()
        Load(Lang)
        Frm.ModTextBox.Text = "Hi"
        Frm.ModButton.PerformClick()
        Assert.Equal("Hello world=Hello;Good bye=Bye", Rows())
    End Sub

    <Fact>
    Public Sub Save_WritesIndentedUtf8XmlAfterTheComments()
        Start()
        Dim file As String = Load(Lang)
        ' The comment is written exactly as given between the markers, spaces included; an empty
        ' comment adds no line at all.
        Frm.CMSTR = " mine "
        Run("XML_SAVE", file)
        Dim fixed As String = "<?xml version=""1.0"" encoding=""utf-8""?>" & vbLf & "<!-- Made by Dorrivik XML Editor -->" & vbLf
        Dim rest As String = Lang.Substring(Lang.IndexOf("<DorrivikLang>"))
        ' The file must begin with the UTF-8 byte order mark.
        Assert.Equal(New Byte() {&HEF, &HBB, &HBF}, System.IO.File.ReadAllBytes(file).Take(3))
        Assert.Equal(fixed & "<!-- mine -->" & vbLf & rest, Saved(file))
        Frm.CMSTR = ""
        Run("XML_SAVE", file)
        Assert.Equal(fixed & rest, Saved(file))
    End Sub

    <Fact>
    Public Sub Save_CancelWritesNothingAndAForbiddenCommentIsReported()
        Start()
        Load(Lang)
        ' Cancelling Save writes nothing, so only the file Load made is there.
        OnDialog(Sub(d) d.Close())
        Frm.SaveToolStripMenuItem.PerformClick()
        Assert.Single(Directory.GetFiles(Dir))
        Dim message As String = ""
        OnMessage(Sub(s) message &= s)
        ' "--" may not appear inside an XML comment, so saving this comment has to fail and be
        ' reported.
        Frm.CMSTR = "a--b"
        Run("XML_SAVE", Path.Combine(Dir, "bad.xml"))
        Assert.Contains("XML_SAVE_ERROR :", message)
    End Sub

    <Fact>
    Public Sub Language_SwitchesTextsFontsFilterTitleAndCheck()
        Start()
        Frm.KoreanToolStripMenuItem.PerformClick()
        Assert.True(Frm.KoreanToolStripMenuItem.Checked And Not Frm.EnglishToolStripMenuItem.Checked)
        Assert.StartsWith("syletec", Frm.Text)
        ' The switch also changes the list font and the Open dialog's filter, not only the texts.
        Assert.Equal(New String() {"수정", "문자열", "굴림"}, {Frm.ModButton.Text, Frm.LV.Columns(0).Text, Frm.LV.Font.OriginalFontName})
        Assert.StartsWith("XML 파일", Frm.OpenFileDialog1.Filter)
        Frm.EnglishToolStripMenuItem.PerformClick()
        Assert.True(Frm.EnglishToolStripMenuItem.Checked And Not Frm.KoreanToolStripMenuItem.Checked)
        Assert.StartsWith("Dorrivik", Frm.Text)
        Assert.Equal(New String() {"Modify", "String", "Tahoma"}, {Frm.ModButton.Text, Frm.LV.Columns(0).Text, Frm.LV.Font.OriginalFontName})
        Assert.StartsWith("XML Files", Frm.OpenFileDialog1.Filter)
    End Sub

    <Fact>
    Public Sub Comment_OkSetsTheCommentThatSaveWritesAndCancelKeepsIt()
        Start()
        Dim file As String = Load(Lang)
        ' Queued before the click, since the menu item blocks in ShowDialog; OK stores "note", and
        ' the second dialog must show it while Cancel leaves it unchanged.
        OnDialog(Sub(d)
                     CType(d, CMFrm).CMTextBox.Text = "note"
                     CType(d, CMFrm).CMOKButton.PerformClick()
                 End Sub)
        Frm.CMToolStripMenuItem.PerformClick()
        Dim shown As String = ""
        OnDialog(Sub(d)
                     shown = CType(d, CMFrm).CMTextBox.Text
                     CType(d, CMFrm).CMTextBox.Text = "other"
                     CType(d, CMFrm).CMCancelButton.PerformClick()
                 End Sub)
        Frm.CMToolStripMenuItem.PerformClick()
        Assert.Equal("note", shown)
        Run("XML_SAVE", file)
        Assert.Contains("<!-- Made by Dorrivik XML Editor -->" & vbLf & "<!--note-->", Saved(file))
    End Sub

    <Fact>
    Public Sub Info_ShowsHowToNameLanguageFilesOverTheWindowAndOkCloses()
        Start()
        Dim text As String = ""
        Dim owner As Form = Nothing
        OnDialog(Sub(d)
                     text = CType(d, InfoFrm).InfoLabel.Text
                     ' The dialog is expected to be owned by the main window.
                     owner = d.Owner
                     CType(d, InfoFrm).InfoOKButton.PerformClick()
                 End Sub)
        Frm.InfoToolStripMenuItem.PerformClick()
        Assert.Same(Frm, owner)
        Assert.Contains("1042.xml", text)
    End Sub
End Class

''' <summary>
''' Lets the user open an XML file, edit the text of its elements in a two-column list and write
''' them back out. XML_LOAD turns element nodes into list rows, with the text in column 0 and the
''' element name in column 1, and stores a recognised root name in DocToolStripMenuItem.Text.
''' XML_SAVE rebuilds a document from that root name, the optional CMSTR comment and the rows in
''' list order. The selection handlers keep SelIndex on the chosen row and copy its text into
''' ModTextBox, and ModButton_Click writes the box back into that row. One of the two language
''' handlers runs at load to set labels, fonts and the title, and the open dialog appears as soon as
''' the form is shown.
''' </summary>
Public Class MainFrm
    ''' <summary>
    ''' Index of the row being edited, or -1 when no row is selected; every handler that touches a
    ''' row checks for -1 first.
    ''' </summary>
    Public SelIndex As Integer = -1
    ''' <summary>
    ''' Extra comment text; XML_SAVE writes it as a second comment only when it is not empty.
    ''' </summary>
    Public CMSTR As String = ""

    Private Sub XML_LOAD(ByVal fileName As String)
        ' Clears the list first so a newly opened file replaces the previous rows instead of
        ' adding to them.
        LV.Items.Clear()
        ' XML 읽기 및 사전 준비
        Dim xmlFile As System.IO.StreamReader = Nothing
        Dim xmlIn As Xml.XmlTextReader = Nothing
        Dim i As Integer
        Dim lastNodeName As String = ""
        Dim nodeName As String
        Dim lvitem As ListViewItem
        Try
            xmlFile = New System.IO.StreamReader(fileName, System.Text.Encoding.UTF8)
            xmlIn = New Xml.XmlTextReader(xmlFile)
            ' With no resolver, the reader does not fetch external resources such as DTDs named in
            ' the file.
            xmlIn.XmlResolver = Nothing
            ' Default root name, kept when neither recognised root element appears; XML_SAVE uses
            ' this text as the root element name.
            DocToolStripMenuItem.Text = "UnknownStartElement"
            ' XML읽기 시작
            While xmlIn.Read
                ' Whitespace and comment nodes have an empty Name and the declaration is named
                ' xml, so both fall into the do-nothing cases below.
                nodeName = xmlIn.Name
                Select Case nodeName
                    Case "DorrivikLang"
                        DocToolStripMenuItem.Text = "DorrivikLang"
                    Case "DorrivikSettings"
                        DocToolStripMenuItem.Text = "DorrivikSettings"
                    Case ""
                        ' do nothing
                    Case "xml"
                        ' do nothing
                    Case Else
                        ' A closing tag read right after its own opening tag does not add a second
                        ' row for the same element.
                        If (lastNodeName = nodeName AndAlso xmlIn.NodeType = Xml.XmlNodeType.EndElement) Then
                            ' do nothing
                        Else
                            ' The new item already has one subitem, and the loop adds one more per
                            ' column, so index 0 holds the element text and index 1 the element
                            ' name; for <Title>Hello</Title> the row becomes Hello | Title.
                            lvitem = LV.Items.Add("")
                            For i = 1 To LV.Columns.Count
                                lvitem.SubItems.Add(String.Empty)
                            Next
                            lvitem.SubItems.Item(0).Text = xmlIn.ReadString
                            lvitem.SubItems.Item(1).Text = nodeName
                        End If
                End Select
                ' Remembered so the closing-tag check above can compare the next node against it.
                lastNodeName = nodeName
            End While
        Catch ex As Exception
            ' Rows added before the error stay in the list.
            MsgBox("XML_LOAD_ERROR :" & ex.Message)
        Finally
            ' Closed in Finally so the file is released whether or not reading failed.
            If xmlIn IsNot Nothing Then xmlIn.Close()
            If xmlFile IsNot Nothing Then xmlFile.Close()
        End Try
    End Sub
    Private Sub XML_SAVE(ByVal fileName As String)
        Dim xml As System.Xml.XmlTextWriter = Nothing
        Try
            ' Opening by path creates the file or overwrites an existing one.
            xml = New System.Xml.XmlTextWriter(fileName, System.Text.Encoding.UTF8)
            ' XML쓰기 및 준비
            xml.Formatting = System.Xml.Formatting.Indented ' 줄맞추기
            xml.Indentation = 4 ' 들여쓰기 네칸
            xml.WriteStartDocument() ' 문서 선언
            xml.WriteComment(" Made by Dorrivik XML Editor ")
            If CMSTR <> "" Then xml.WriteComment(CMSTR)
            ' The root element name is the one found by XML_LOAD, or the default it set.
            If DocToolStripMenuItem.Text <> "" Then xml.WriteStartElement(DocToolStripMenuItem.Text)
            ' Rows are written in list order, each as a flat element named by column 1 with column
            ' 0 as its text; WriteString escapes characters such as < and &.
            For i As Integer = 0 To LV.Items.Count - 1
                xml.WriteStartElement(LV.Items(i).SubItems(1).Text)
                xml.WriteString(LV.Items(i).SubItems(0).Text)
                xml.WriteEndElement()
            Next
            ' Closes any element still open, including the root, before ending the document.
            xml.WriteEndDocument()
        Catch ex As Exception
            MsgBox("XML_SAVE_ERROR :" & ex.Message)
        Finally
            If xml IsNot Nothing Then xml.Close()
        End Try
    End Sub

    Private Sub OpenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click
        ' Cleared first so that a cancelled dialog leaves an empty name and the load is skipped.
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.ShowDialog(Me)
        If OpenFileDialog1.FileName = "" Then
            Exit Sub
        Else
            XML_LOAD(OpenFileDialog1.FileName)
        End If
    End Sub
    Private Sub MainFrm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' 언어 선택
        If System.Globalization.CultureInfo.CurrentUICulture.LCID = 1042 Then
            KoreanToolStripMenuItem_Click(Nothing, Nothing)
        Else
            EnglishToolStripMenuItem_Click(Nothing, Nothing)
        End If
    End Sub
    Private Sub LV_ItemSelectionChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles LV.ItemSelectionChanged
        ' This event fires for both selection and deselection; e.ItemIndex is used only when a row
        ' is still selected.
        If (LV.SelectedItems.Count = 0) Then
            SelIndex = -1
        Else
            SelIndex = e.ItemIndex
        End If
        Try
            ' 스트링 인덱스 수정 텍스트에 띄우기
            If SelIndex <> -1 Then
                ModTextBox.Text = LV.Items(SelIndex).SubItems(0).Text
            End If
        Catch ex As Exception
            SelIndex = -1
        End Try
    End Sub
    Private Sub LV_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LV.MouseClick
        ' Repeats the selection sync on click, taking the first selected index, so clicking an
        ' already selected row still reloads its text into the box.
        If (LV.SelectedItems.Count = 0) Then
            SelIndex = -1
        Else
            Try
                SelIndex = LV.SelectedIndices(0)
            Catch ex As Exception
                Exit Sub
            End Try
        End If
        Try
            ' 스트링 인덱스 수정 텍스트에 띄우기
            If SelIndex <> -1 Then
                ModTextBox.Text = LV.Items(SelIndex).SubItems(0).Text
            End If
        Catch ex As Exception
            SelIndex = -1
        End Try
    End Sub
    Private Sub SaveToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.ShowDialog()
        If SaveFileDialog1.FileName = "" Then
            Exit Sub
        Else
            XML_SAVE(SaveFileDialog1.FileName)
        End If
    End Sub
    Private Sub ModButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModButton.Click
        Try
            ' 스트링 인덱스 수정
            If SelIndex <> -1 Then
                ' Only the column 0 text changes; the node name in column 1 stays as loaded.
                LV.Items(SelIndex).SubItems(0).Text = ModTextBox.Text
                ' 스트링 인덱스 자동증가
                If (SelIndex < LV.Items.Count - 1) Then
                    If ModCheckBox.Checked = True Then
                        LV.Items(SelIndex + 1).Selected = True
                    End If
                End If
            End If
        Catch ex As Exception
            SelIndex = -1
        End Try
    End Sub
    Private Sub InfoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InfoToolStripMenuItem.Click
        Try
            InfoFrm.ShowDialog(Me)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub CMToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMToolStripMenuItem.Click
        Try
            CMFrm.ShowDialog(Me)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub KoreanToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KoreanToolStripMenuItem.Click
        KoreanToolStripMenuItem.Checked = True
        EnglishToolStripMenuItem.Checked = False
        ' IntPtr.Size is 8 in a 64-bit process, which adds the x64 suffix to the title.
        If (System.IntPtr.Size > 4) Then
            Me.Text = "syletec XML 에디터 - 언어파일/설정파일을 수정하는 프로그램 v" & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & " x64"
        Else
            Me.Text = "syletec XML 에디터 - 언어파일/설정파일을 수정하는 프로그램 v" & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor
        End If
        OpenFileDialog1.Filter = "XML 파일(*.xml)|*.xml|모든 파일(*.*)|*.*"
        MenuStrip1.Font = New Font("굴림", 9)
        LV.Font = New Font("굴림", 9)
        ModTextBox.Font = New Font("굴림", 9)
        ModButton.Font = New Font("굴림", 9)
        ModCheckBox.Font = New Font("굴림", 9)
        OpenToolStripMenuItem.Text = "열기"
        SaveToolStripMenuItem.Text = "저장"
        CMToolStripMenuItem.Text = "주석"
        ModButton.Text = "수정"
        ModCheckBox.Text = "수정 후 다음줄로 이동"
        InfoToolStripMenuItem.Text = "언어별 파일 이름 지정 방법"
        ' Column 0 holds element text and column 1 the element name, matching the indexes used by
        ' XML_LOAD and XML_SAVE.
        LV.Columns.Item(0).Text = "문자열"
        LV.Columns.Item(1).Text = "노드"
        LanguageToolStripMenuItem.Text = "언어(Language)"
    End Sub
    Private Sub EnglishToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnglishToolStripMenuItem.Click
        KoreanToolStripMenuItem.Checked = False
        EnglishToolStripMenuItem.Checked = True
        If (System.IntPtr.Size > 4) Then
            Me.Text = "Dorrivik XML Editor - language file/setting file edit program v" & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & " x64"
        Else
            Me.Text = "Dorrivik XML Editor - language file/setting file edit program v" & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor
        End If
        OpenFileDialog1.Filter = "XML Files(*.xml)|*.xml|All Files(*.*)|*.*"
        MenuStrip1.Font = New Font("Tahoma", 9)
        LV.Font = New Font("Tahoma", 9)
        ModTextBox.Font = New Font("Tahoma", 9)
        ModButton.Font = New Font("Tahoma", 9)
        ModCheckBox.Font = New Font("Tahoma", 9)
        OpenToolStripMenuItem.Text = "Open"
        SaveToolStripMenuItem.Text = "Save"
        CMToolStripMenuItem.Text = "Comment"
        ModButton.Text = "Modify"
        ModCheckBox.Text = "Move next row after modify"
        InfoToolStripMenuItem.Text = "How to specify a language-specific file name"
        LV.Columns.Item(0).Text = "String"
        LV.Columns.Item(1).Text = "Node"
        LanguageToolStripMenuItem.Text = "Language"
    End Sub
    Private Sub MainFrm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Opens the file dialog as soon as the form first appears, after MainFrm_Load has already
        ' set the labels.
        OpenToolStripMenuItem_Click(Nothing, Nothing)
    End Sub
    Private Sub LV_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LV.SelectedIndexChanged
    End Sub
End Class

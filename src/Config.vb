' A settings dialog whose load handler fills a default save folder and enables the export options
' to match their checkbox. The Fetch button downloads a page through GetRss, which parses it as
' XML, takes the text of one fixed nested node and collects the link texts of its list items into
' a DataTable. Only the row count reaches the user, as a message box. GetFeed runs an XPath query
' over an XML source and shows each match. OK and Cancel set DialogResult before closing.
Imports System.IO
Imports System.Net
Imports System.Text.RegularExpressions
Imports System.Xml
Imports System.Xml.XPath

Public Class Config

    Public Sub GetFeed(ByVal rssURL As String, ByVal rssSelect As String)
        Try
            Dim objSettings As XmlReaderSettings = New XmlReaderSettings()
            ' Ignoring DTDs lets a document with a DOCTYPE load instead of throwing, without
            ' processing that DTD.
            objSettings.DtdProcessing = DtdProcessing.Ignore
            Using objReader As XmlReader = XmlReader.Create(rssURL, objSettings)
                Dim objDoc As XPathDocument = New XPathDocument(objReader)
                Dim objNav As XPathNavigator = objDoc.CreateNavigator
                Dim objItems As XPathNodeIterator = objNav.Select(rssSelect)
                While objItems.MoveNext
                    MsgBox(objItems.Current.InnerXml)
                End While
            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns one row per list-item link, with NodeNo counting from 1 and CategoryName holding the
    ''' link text.
    ''' </summary>
    Private Function GetRss(ByVal strURL As String) As DataTable
        Dim dtRss As DataTable = New DataTable("GoogleUpdate")
        dtRss.Columns.Add("NodeNo")
        dtRss.Columns.Add("CategoryName")

        Dim ContentText As String
        Dim strExpression As String
        Dim myRegex As Regex
        Dim myMatch As Match
        Dim x As Int16

        If Not strURL.StartsWith("http://") AndAlso Not strURL.StartsWith("https://") Then
            ' 自動在網址前添加 http://
            strURL = "http://" & strURL
        End If

        Dim myUri As Uri = New Uri(strURL)
        'WebRequest主要是用來作為連到目標網頁的模組設定
        Dim myWebRequest As WebRequest = WebRequest.Create(myUri)

        ' Five seconds in milliseconds; a slower response makes GetResponse throw, and
        ' FetchButton_Click catches that.
        myWebRequest.Timeout = 5000

        '從網頁上抓取資訊至WebResponse，然後在轉成Stream供後續處理
        Dim myWebResponse As WebResponse = myWebRequest.GetResponse()
        Dim ReceiveStream As Stream = myWebResponse.GetResponseStream()

        '利用XmlDocument來讀取整份網頁資料，再從SelectNodes中選取你所需的欄位
        Dim myXMLDocument As XmlDocument = New XmlDocument()
        ' Without a resolver, the document's external references are not fetched during Load.
        myXMLDocument.XmlResolver = Nothing
        ' The Finally closes the response even when the page is not well-formed XML; the exception
        ' still reaches the caller.
        Try
            myXMLDocument.Load(ReceiveStream)
        Finally
            myWebResponse.Close()
        End Try

        ' The indexes are zero-based: first div with id guide, then its second child, that child's
        ' sixth, then that one's third. A missing node throws here.
        ContentText = myXMLDocument.SelectNodes("//div[@id='guide']").Item(0).ChildNodes(1).ChildNodes(5).ChildNodes(2).InnerText
        ' Group 1 is the lazy href, group 2 the link text; "<li><a href="/a">News</a></li>" yields
        ' "News", the only part stored.
        strExpression = "<li><a\shref=""(.*?)\s*"">(.*?)</a></li>"
        myRegex = New Regex(strExpression)
        x = 1
        For Each myMatch In myRegex.Matches(ContentText)
            Dim dr As DataRow = dtRss.NewRow
            dr.Item(0) = x
            dr.Item(1) = myMatch.Groups(2).ToString
            x += 1
            dtRss.Rows.Add(dr)
        Next myMatch

        Return dtRss
    End Function

    Private Sub OkButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkButton.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub CancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Cancelling holds focus in the box until the text is numeric, but only while exporting is
    ''' checked.
    ''' </summary>
    Private Sub IntervalBox_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles IntervalBox.Validating
        ' 設定秒數必須為數字類型
        If (IsNumeric(IntervalBox.Text) = False) And (ExportCheck.Checked = True) Then
            e.Cancel = True
        End If
    End Sub

    Private Sub HelpLink_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles HelpLink.LinkClicked
        ShellLauncher.OpenHelp()
    End Sub

    Private Sub Config_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' ReadValue pushes the new default into the bound text box, which the settings change
        ' alone does not refresh here.
        If (My.Settings.SavePath.Length = 0) Then
            My.Settings.SavePath = Application.StartupPath & "\"
            SavePathBox.DataBindings("Text").ReadValue()
        End If
        ' Applies the starting checkbox state to OptionsGroup.
        ExportCheck_CheckedChanged(sender, e)
    End Sub


    Private Sub ExportCheck_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExportCheck.CheckedChanged
        OptionsGroup.Enabled = ExportCheck.Checked
    End Sub

    Private Sub FetchButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FetchButton.Click
        Try
            Cursor = Cursors.WaitCursor
            Dim dt As DataTable = Me.GetRss(My.Settings.GoogleHTURL & "/#/Kkqa")
            If dt.Rows.Count > 0 Then
                MsgBox("Success", MsgBoxStyle.Information)
            Else
                MsgBox("Fail to get google data.", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            MsgBox("Fail to get google data.", MsgBoxStyle.Information)
        End Try
        ' Runs on both paths because the Catch swallows every exception.
        Cursor = Cursors.Default
    End Sub

    Private Sub BrowseButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BrowseButton.Click
        Using FolderDialog As FolderBrowserDialog = New FolderBrowserDialog()
            ' Starts at the current save location, which Config_Load writes with a trailing backslash.
            FolderDialog.SelectedPath = SavePathBox.Text.TrimEnd("\"c)
            If FolderDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The trailing backslash is re-added so the stored path keeps the format
                ' Config_Load writes.
                SavePathBox.Text = FolderDialog.SelectedPath & "\"
            End If
        End Using
    End Sub
End Class

Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
Imports System.Net
Public Class frmBoLUpdate

    ''' <summary>
    ''' On load, the menu state is synced from the saved ShowAll setting, the script folders are
    ''' scanned into the three grids, every row is checked against its remote copy, and each grid is
    ''' sorted by the URL column descending so rows with a URL come before rows with an empty one.
    ''' </summary>
    Private Sub frmBoLUpdate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If My.Settings.ShowAll = False Then
            HideAllToolStripMenuItem.Checked = True
            HideAllToolStripMenuItem.Text = "Show"
        Else
            HideAllToolStripMenuItem.Checked = False
            HideAllToolStripMenuItem.Text = "Hide"
        End If

        ' FindScripts must run before CheckUpdate, because CheckUpdate only walks rows that
        ' AddGridView has already added.
        FindScripts()

        CheckUpdate(dgv1, , True)
        CheckUpdate(dgv2, , True)
        CheckUpdate(dgv3, , True)

        dgv1.Sort(dgv1.Columns(3), System.ComponentModel.ListSortDirection.Descending)
        dgv2.Sort(dgv2.Columns(3), System.ComponentModel.ListSortDirection.Descending)
        dgv3.Sort(dgv3.Columns(3), System.ComponentModel.ListSortDirection.Descending)
        ResizeIt()
    End Sub
    ''' <summary>
    ''' Only column 0 (the script name) is sized to its displayed cells; UrlEdit calls this again
    ''' after each edit so the column follows the new contents.
    ''' </summary>
    Private Sub ResizeIt()
        dgv1.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        dgv2.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        dgv3.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
    End Sub
    ''' <summary>
    ''' Requires "BoL Studio.exe" next to this program and ends the process if it is missing. The
    ''' Sidas_Script_Manager.Scripts folder is used in place of Scripts when it exists. A missing
    ''' Common folder only shows a message, but a missing Scripts folder (when the manager folder is
    ''' absent) ends the process.
    ''' </summary>
    Private Sub FindScripts()
        Dim ScriptFolder, ComFolder, Path, ScriptManagerF As String

        'try to find autocarry
        ScriptFolder = Application.StartupPath & "\Scripts"
        ComFolder = Application.StartupPath & "\Scripts\Common"
        Path = Application.StartupPath & "\BoL Studio.exe"
        ScriptManagerF = Application.StartupPath & "\Sidas_Script_Manager.Scripts"

        If File.Exists(Path) Then
            If Directory.Exists(ScriptManagerF) Then
                GetFileNames(ScriptManagerF, True)
                If Directory.Exists(ComFolder) Then
                    GetFileNames(ComFolder, True)
                Else
                    ShowMessage("Application was unable to find folder ""Common""", MsgBoxStyle.Critical, "Error")
                End If
            Else
                If Directory.Exists(ScriptFolder) Then
                    GetFileNames(ScriptFolder, True)
                    If Directory.Exists(ComFolder) Then
                        GetFileNames(ComFolder, True)
                    Else
                        ShowMessage("Application was unable to find folder ""Common""", MsgBoxStyle.Critical, "Error")
                    End If
                Else
                    ShowMessage("Application was unable to find folder ""Scripts""", MsgBoxStyle.Critical, "Error")
                    End
                End If
            End If
        Else
            ShowMessage("Application was unable to find file ""Bol Studio.exe""", MsgBoxStyle.Critical, "Error")
            End
        End If
    End Sub
    ''' <summary>
    ''' Scans only the top level of one folder. A file is taken when its name contains ".lua"
    ''' anywhere. Any exception stops the scan of the rest of that folder and is shown as a message;
    ''' the doit flag is not read.
    ''' </summary>
    Private Sub GetFileNames(ByVal path As String, ByVal doit As Boolean)
        Try
            Dim di As New IO.DirectoryInfo(path)
            Dim aryFi As IO.FileInfo() = di.GetFiles()
            Dim fi As IO.FileInfo
            Dim file() As String
            ReDim file(2)
            For Each fi In aryFi
                ' Every script is expected to end in a three-line trailer: a blank line,
                ' "--UPDATEURL=<url>" and "--HASH=<MD5 hex>". UrlEdit, CheckUpdate and AddGridView
                ' all rely on that last-two-lines layout.
                If fi.Name.Contains(".lua") Then

                    Dim inUrl As String = getUrlAndHash(fi.FullName)
                    ' The hash is taken before the trailer is appended, so the stored hash covers
                    ' the script body only. CheckUpdate hashes downloaded pages the same way, and
                    ' that keeps the two comparable.
                    Dim Hash As String = FileHash(fi.FullName)
                    If inUrl.Contains("UPDATEURL=") = False Then
                        file(0) = vbNewLine
                        file(1) = "--UPDATEURL="
                        file(2) = "--HASH=" & Hash
                        ' Opened in append mode, so the blank, URL and hash lines land after the
                        ' existing content, and the URL stays empty until the user edits it.
                        Dim writer As New System.IO.StreamWriter(fi.FullName, True)
                        For i As Integer = 0 To 2
                            writer.WriteLine(file(i))
                        Next
                        writer.Close()
                    End If

                    ' Grid choice follows the full path. Paths containing SidasAutoCarryPlugin go
                    ' to grid 2 with that prefix shortened to "SAC". Otherwise, paths containing
                    ' Common go to grid 3, and the rest go to grid 1. The display name is the text
                    ' before the first dot.
                    If fi.FullName.Contains("SidasAutoCarryPlugin") Then
                        AddGridView(fi.Name.Split(".")(0).Replace("SidasAutoCarryPlugin", "SAC"), fi.FullName, 2)
                    Else
                        If fi.FullName.Contains("Common") Then
                            AddGridView(fi.Name.Split(".")(0), fi.FullName, 3)
                        Else
                            AddGridView(fi.Name.Split(".")(0), fi.FullName, 1)
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            ShowMessage(ex.Message, MsgBoxStyle.Information, "Error")
        End Try
    End Sub
    ''' <summary>
    ''' Adds one row in the column layout the rest of the form indexes by number: 0 name, 1 status
    ''' image, 2 "Update" button, 3 URL, 4 stored hash, 5 full local path. The grid is picked by i
    ''' (1, 2 or 3), and any other value adds nothing.
    ''' </summary>
    Private Sub AddGridView(ByVal scriptName As String, ByVal path As String, ByVal i As Integer)

        Dim inUrl As String = getUrlAndHash(path)
        Dim url As String = ""
        Dim hash As String = ""

        If inUrl.Contains("UPDATEURL=") Then
            url = Split(inUrl.Substring(0, inUrl.LastIndexOf(",")), "=", 2)(1)
            hash = inUrl.Substring(inUrl.LastIndexOf(",") + 1).Split("=")(1)
        End If

        Select Case i
            Case 1
                dgv1.Rows.Add(scriptName, ImageList.Images.Item(0), "Update", url, hash, path)
            Case 2
                dgv2.Rows.Add(scriptName, ImageList.Images.Item(0), "Update", url, hash, path)
            Case 3
                dgv3.Rows.Add(scriptName, ImageList.Images.Item(0), "Update", url, hash, path)
        End Select

    End Sub
    ''' <summary>
    ''' Returns the last two lines joined by a comma, or "" when the file has fewer than three
    ''' lines. Callers test the result for "UPDATEURL=" before parsing it.
    ''' </summary>
    Public Function getUrlAndHash(ByVal path As String)
        Dim file() As String
        file = IO.File.ReadAllLines(path)
        If file.Length < 3 Then
            Return ""
        Else
            Return file(file.Length - 2) & "," & file(file.Length - 1)
        End If
    End Function
    ''' <summary>
    ''' MD5 over the raw file bytes, formatted as 32 uppercase hex characters ("X2" per byte), which
    ''' is the form written after "--HASH=" and compared in CheckUpdate.
    ''' </summary>
    Public Function FileHash(path)
        Dim hasher As MD5 = MD5.Create()
        Dim hash As Byte()
        Dim sb As New StringBuilder()

        Using stream As FileStream = File.OpenRead(path)
            hash = hasher.ComputeHash(stream)
        End Using
        For Each b In hash
            sb.Append(b.ToString("X2"))
        Next
        Return (sb.ToString())
    End Function
    ''' <summary>
    ''' Downloads the page body as text. Any failure (bad URL, network or HTTP error) is swallowed
    ''' and yields "", which CheckUpdate treats as an invalid or missing URL.
    ''' </summary>
    Function GetPage(ByVal PageURL As String) As String
        Dim sourceCode As String = ""
        Try
            Dim hwrSourceCode As HttpWebRequest = CType(WebRequest.Create(PageURL), HttpWebRequest)
            Dim hwrspSourceCode As HttpWebResponse = CType(hwrSourceCode.GetResponse(), HttpWebResponse)
            Using srSourceCode As New StreamReader(hwrspSourceCode.GetResponseStream())
                sourceCode = srSourceCode.ReadToEnd()
            End Using
        Catch Ex As Exception
        End Try
        Return sourceCode
    End Function
    Private Sub dgv1_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv1.CellEndEdit
        UrlEdit(sender, e)
    End Sub
    Private Sub dgv2_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv2.CellEndEdit
        UrlEdit(sender, e)
    End Sub
    Private Sub dgv3_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv3.CellEndEdit
        UrlEdit(sender, e)
    End Sub
    ''' <summary>
    ''' Only edits to the URL column (3) are acted on. The script's last two lines are rewritten
    ''' with the new URL and the hash from column 4, and then that row alone is rechecked.
    ''' </summary>
    Private Sub UrlEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        If e.ColumnIndex = 3 Then
            Dim lines() As String
            lines = File.ReadAllLines(sender.Rows(e.RowIndex).Cells(5).Value.ToString())
            Using writer As New System.IO.StreamWriter(sender.Rows(e.RowIndex).Cells(5).Value.ToString(), False)
                ' The loop runs to Length - 3, so it drops the old URL and hash lines and keeps
                ' the blank separator line above them. Example: 10 lines gives indices 0 to 7
                ' written, and 8 and 9 are replaced.
                For i As Integer = 0 To lines.Length - 3
                    writer.WriteLine(lines(i))
                Next
                Try
                    ' If the cell value is Nothing, ToString throws, and the Catch below writes an
                    ' empty URL so the trailer still has both lines.
                    If sender.Rows(e.RowIndex).Cells(3).Value.ToString.Contains("pastebin") Then
                        ShowMessage("Pastebin is not a supported website!", MsgBoxStyle.Information, "Error")
                        writer.WriteLine("--UPDATEURL=")
                        sender.Rows(e.RowIndex).Cells(3).Value = ""
                    Else
                        writer.WriteLine("--UPDATEURL=" & sender.Rows(e.RowIndex).Cells(3).Value.ToString)
                    End If
                Catch ex As Exception
                    writer.WriteLine("--UPDATEURL=")
                    sender.Rows(e.RowIndex).Cells(3).Value = ""
                End Try
                ' The stored hash is written back unchanged; only a completed update in
                ' ContentClicked changes it.
                writer.WriteLine("--HASH=" & sender.Rows(e.RowIndex).Cells(4).Value.ToString)
            End Using
            CheckUpdate(sender, e.RowIndex)
        End If
        ResizeIt()
    End Sub
    Private Sub dgv1_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv1.CellContentClick
        ContentClicked(sender, e)
    End Sub
    Private Sub dgv2_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv2.CellContentClick
        ContentClicked(sender, e)
    End Sub
    Private Sub dgv3_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv3.CellContentClick
        ContentClicked(sender, e)
    End Sub
    ''' <summary>
    ''' Column 0 opens the local script through the shell, and column 1 opens the downloaded copy,
    ''' but only for a row whose Tag is True (an update is pending). Column 2 applies a pending
    ''' update. IO and access errors are shown as messages, and other exceptions are ignored. The
    ''' tab icon is refreshed after any click.
    ''' </summary>
    Private Sub ContentClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        Try
            Dim path As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
            ' Downloaded copies and backups are keyed by the display name from column 0, so two
            ' scripts with the same name share one file.
            Dim updatedScript As String = path & "\BoL\Updater\" & sender.Rows(e.RowIndex).Cells(0).Value.ToString & ".lua"
            Dim oldScript As String = sender.Rows(e.RowIndex).Cells(5).Value.ToString
            Dim backUp As String = path & "\BoL\Updater\BackUps\" & sender.Rows(e.RowIndex).Cells(0).Value.ToString & ".lua.bak"
            Dim UrlAndHash As String

            If e.ColumnIndex = 0 Then
                System.Diagnostics.Process.Start(sender.Rows(e.RowIndex).Cells(5).Value.ToString)
            ElseIf (e.ColumnIndex = 1 And sender.Rows(e.RowIndex).Tag = True) Then
                System.Diagnostics.Process.Start(updatedScript)
            ElseIf e.ColumnIndex = 2 Then

                ' The local script is first copied to BackUps as <name>.lua.bak, replacing any
                ' earlier backup, and then overwritten with the downloaded copy. The new hash is
                ' reread from the copied file's trailer, which CheckUpdate already appended.
                If sender.Rows(e.RowIndex).Tag = True Then
                    File.Copy(oldScript, backUp, True)
                    File.Copy(updatedScript, oldScript, True)
                    UrlAndHash = getUrlAndHash(oldScript)
                End If

                Dim hash As String = ""

                If UrlAndHash.Contains("UPDATEURL=") Then
                    hash = UrlAndHash.Substring(UrlAndHash.LastIndexOf(",") + 1).Split("=")(1)
                End If

                ' Marks the row current and clears Tag, so a later click on column 1 or 2 does
                ' nothing until the next check.
                sender.Rows(e.RowIndex).Cells(4).Value = hash
                sender.Rows(e.RowIndex).Cells(1).Value = ImageList.Images.Item(1)
                sender.Rows(e.RowIndex).Cells(1).ToolTipText = "Up To Date"
                sender.Rows(e.RowIndex).Cells(2).ToolTipText = "No Update Needed"
                sender.Rows(e.RowIndex).Tag = False

            End If
        Catch ex As Exception When TypeOf ex Is IOException Or TypeOf ex Is UnauthorizedAccessException
            ShowMessage(ex.Message, MsgBoxStyle.Information, "Error")
        Catch ex As Exception
        End Try
        UpdateTab(sender)
    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        End
    End Sub
    ''' <summary>
    ''' With CheckAll, every row of the grid is checked; otherwise only the row given by Row
    ''' (default 1). For each URL, the page is saved to AppData\BoL\Updater\&lt;name&gt;.lua and its
    ''' MD5 is compared with column 4. If they differ, a trailer with the new hash is appended and
    ''' Tag is set True.
    ''' </summary>
    Private Sub CheckUpdate(ByVal dgvi As Object, Optional ByVal Row As Integer = 1, Optional ByVal CheckAll As Boolean = False)

        Dim path As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
        Dim updatedHash As String
        Dim page As String
        Dim file() As String
        ReDim file(2)
        Dim writer2 As StreamWriter
        Dim writer3 As StreamWriter
        Dim i2 As Integer

        ' The Updater and BackUps folders must exist before any download is written or any backup
        ' copied in ContentClicked.
        If Not System.IO.Directory.Exists(path & "\BoL\Updater\") Then
            System.IO.Directory.CreateDirectory(path & "\BoL\Updater\")
        End If
        If Not System.IO.Directory.Exists(path & "\BoL\Updater\BackUps\") Then
            System.IO.Directory.CreateDirectory(path & "\BoL\Updater\BackUps\")
        End If

        If CheckAll = True Then
            For i As Integer = 0 To dgvi.Rows.Count - 1 Step 1
                ' A string compared with "" using > is True for any non-empty text, so rows with
                ' an empty URL skip the download.
                If dgvi.Rows(i).Cells(3).Value.ToString > "" Then

                    page = GetPage(dgvi.Rows(i).Cells(3).Value.ToString)

                    If page > "" Then

                        ' The file is overwritten (append False), so a stale download from an
                        ' earlier check never stays in front of the new page.
                        Using writer As New StreamWriter(path & "\BoL\Updater\" & dgvi.Rows(i).Cells(0).Value.ToString & ".lua", False)
                            writer.Write(page)
                        End Using

                        ' The hash is taken before the trailer is appended, matching how
                        ' GetFileNames hashed the local script body.
                        updatedHash = FileHash(path & "\BoL\Updater\" & dgvi.Rows(i).Cells(0).Value.ToString & ".lua")

                        If updatedHash <> dgvi.Rows(i).Cells(4).Value.ToString Then

                            file(0) = vbNewLine
                            file(1) = "--UPDATEURL=" & dgvi.Rows(i).Cells(3).Value.ToString
                            file(2) = "--HASH=" & updatedHash

                            ' The appended trailer makes the downloaded copy a complete script.
                            ' After ContentClicked copies it over the local file, getUrlAndHash
                            ' reads the new URL and hash from it.
                            writer2 = New System.IO.StreamWriter(path & "\BoL\Updater\" & dgvi.Rows(i).Cells(0).Value.ToString & ".lua", True)
                            For i2 = 0 To 2
                                writer2.WriteLine(file(i2))
                            Next
                            writer2.Close()

                            dgvi.Rows(i).Cells(1).Value = ImageList.Images.Item(0)
                            dgvi.Rows(i).Cells(1).ToolTipText = "Out Of Date"
                            dgvi.Rows(i).Cells(2).ToolTipText = "Out Of Date, Update"
                            ' Tag True is the pending-update flag read by ContentClicked and
                            ' UpdateTab.
                            dgvi.Rows(i).Tag = True

                        Else

                            dgvi.Rows(i).Cells(1).Value = ImageList.Images.Item(1)
                            dgvi.Rows(i).Cells(1).ToolTipText = "Up To Date"
                            dgvi.Rows(i).Cells(2).ToolTipText = "No Update Needed"

                        End If
                    Else
                        ' Status image 2 marks a failed or empty download. The row is hidden only
                        ' when ShowAll is off and the URL is empty, so a bad but non-empty URL
                        ' stays visible.
                        dgvi.Rows(i).Cells(1).Value = ImageList.Images.Item(2)
                        If My.Settings.ShowAll = False And dgvi.Rows(i).Cells(3).Value.ToString = "" Then
                            dgvi.Rows(i).Visible = False
                        End If

                        dgvi.Rows(i).Cells(1).ToolTipText = "Ivalid URL or no URL"
                        dgvi.Rows(i).Cells(2).ToolTipText = "Ivalid URL or no URL"
                    End If
                Else
                    dgvi.Rows(i).Cells(1).Value = ImageList.Images.Item(2)
                    If My.Settings.ShowAll = False And dgvi.Rows(i).Cells(3).Value.ToString = "" Then
                        dgvi.Rows(i).Visible = False
                    End If

                    dgvi.Rows(i).Cells(2).ToolTipText = "Ivalid URL or no URL"
                    dgvi.Rows(i).Cells(1).ToolTipText = "Ivalid URL or no URL"
                End If
            Next
        Else
            ' Unlike the loop above, this branch also sets Tag False in the current and failure
            ' cases, so a single-row recheck clears any earlier pending flag.
            If dgvi.Rows(Row).Cells(3).Value > "" Then

                page = GetPage(dgvi.Rows(Row).Cells(3).Value.ToString)

                If page > "" Then

                    Using writer As New StreamWriter(path & "\BoL\Updater\" & dgvi.Rows(Row).Cells(0).Value.ToString & ".lua", False)
                        writer.Write(page)
                    End Using

                    updatedHash = FileHash(path & "\BoL\Updater\" & dgvi.Rows(Row).Cells(0).Value.ToString & ".lua")

                    If updatedHash <> dgvi.Rows(Row).Cells(4).Value.ToString Then

                        file(0) = vbNewLine
                        file(1) = "--UPDATEURL=" & dgvi.Rows(Row).Cells(3).Value.ToString
                        file(2) = "--HASH=" & updatedHash

                        writer3 = New System.IO.StreamWriter(path & "\BoL\Updater\" & dgvi.Rows(Row).Cells(0).Value.ToString & ".lua", True)
                        For i2 = 0 To 2
                            writer3.WriteLine(file(i2))
                        Next
                        writer3.Close()

                        dgvi.Rows(Row).Cells(1).Value = ImageList.Images.Item(0)
                        dgvi.Rows(Row).Cells(1).ToolTipText = "Out Of Date"
                        dgvi.Rows(Row).Cells(2).ToolTipText = "Out Of Date, Update"
                        dgvi.Rows(Row).Tag = True

                    Else

                        dgvi.Rows(Row).Cells(1).Value = ImageList.Images.Item(1)
                        dgvi.Rows(Row).Tag = False
                        dgvi.Rows(Row).Cells(1).ToolTipText = "Up To Date"
                        dgvi.Rows(Row).Cells(2).ToolTipText = "No Update Needed"

                    End If
                Else
                    dgvi.Rows(Row).Cells(1).Value = ImageList.Images.Item(2)
                    dgvi.Rows(Row).Tag = False
                    dgvi.Rows(Row).Cells(1).ToolTipText = "Ivalid URL or no URL"
                    dgvi.Rows(Row).Cells(2).ToolTipText = "Ivalid URL or no URL"
                End If
            Else
                dgvi.Rows(Row).Cells(1).Value = ImageList.Images.Item(2)
                dgvi.Rows(Row).Tag = False
                dgvi.Rows(Row).Cells(2).ToolTipText = "Ivalid URL or no URL"
                dgvi.Rows(Row).Cells(1).ToolTipText = "Ivalid URL or no URL"
            End If
        End If

        ' The tab icon is refreshed once after all rows of this grid have been checked.
        UpdateTab(dgvi)

    End Sub
    ''' <summary>
    ''' Sets the grid's tab to image 0 as soon as any row has Tag True, and stops there. Otherwise
    ''' each row sets image 1. Example: Tags False, True, False give 1, then 0, then exit, so the
    ''' result is 0. An empty grid leaves the icon unchanged. The grid's Name picks the tab.
    ''' </summary>
    Private Sub UpdateTab(ByVal dgv As Object)

        For i As Integer = 0 To dgv.RowCount - 1 Step 1
            If dgv.Rows(i).Tag = True Then
                Select Case dgv.Name
                    Case "dgv1"
                        TabPage1.ImageIndex = 0
                        Exit For
                    Case "dgv2"
                        TabPage2.ImageIndex = 0
                        Exit For
                    Case "dgv3"
                        TabPage3.ImageIndex = 0
                        Exit For
                End Select
            Else
                Select Case dgv.Name
                    Case "dgv1"
                        TabPage1.ImageIndex = 1
                    Case "dgv2"
                        TabPage2.ImageIndex = 1
                    Case "dgv3"
                        TabPage3.ImageIndex = 1
                End Select
            End If
        Next i

    End Sub
    ''' <summary>
    ''' Wraps MsgBox so every message shares one default style and title.
    ''' </summary>
    Private Sub ShowMessage(ByVal Message As String, Optional ByVal Button As MsgBoxStyle = MsgBoxStyle.Information, Optional ByVal Title As String = "Error")
        MsgBox(Message, Button, Title)
    End Sub
    ''' <summary>
    ''' Opens the backups folder in the shell; CheckUpdate creates it, so it exists once any check
    ''' has run.
    ''' </summary>
    Private Sub BackupsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackupsToolStripMenuItem.Click
        System.Diagnostics.Process.Start(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\BoL\Updater\BackUps\")
    End Sub
    ''' <summary>
    ''' Performs the same full check and sort as form load.
    ''' </summary>
    Private Sub btnCheckAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CheckUpdate(dgv1, , True)
        CheckUpdate(dgv2, , True)
        CheckUpdate(dgv3, , True)
        dgv1.Sort(dgv1.Columns(3), System.ComponentModel.ListSortDirection.Descending)
        dgv2.Sort(dgv2.Columns(3), System.ComponentModel.ListSortDirection.Descending)
        dgv3.Sort(dgv3.Columns(3), System.ComponentModel.ListSortDirection.Descending)
    End Sub
    ''' <summary>
    ''' Same steps as on load: full check of all three grids, then sort by URL descending.
    ''' </summary>
    Private Sub CheckAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckAllToolStripMenuItem.Click
        CheckUpdate(dgv1, , True)
        CheckUpdate(dgv2, , True)
        CheckUpdate(dgv3, , True)
        dgv1.Sort(dgv1.Columns(3), System.ComponentModel.ListSortDirection.Descending)
        dgv2.Sort(dgv2.Columns(3), System.ComponentModel.ListSortDirection.Descending)
        dgv3.Sort(dgv3.Columns(3), System.ComponentModel.ListSortDirection.Descending)
    End Sub
    ''' <summary>
    ''' Launches the executable from this program's folder and then ends this process.
    ''' </summary>
    Private Sub StartBoLToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartBoLToolStripMenuItem.Click
        System.Diagnostics.Process.Start(Application.StartupPath & "\BoL Studio.exe")
        End
    End Sub
    ''' <summary>
    ''' Checked means "hide rows with no URL". The choice is stored in ShowAll and saved at once,
    ''' and CheckUpdate reads that setting to hide empty-URL rows on later checks.
    ''' </summary>
    Private Sub HideAllToolStripMenuItem_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HideAllToolStripMenuItem.CheckedChanged
        If HideAllToolStripMenuItem.Checked = False Then
            My.Settings.ShowAll = True
            HideAllToolStripMenuItem.Text = "Hide"

            ' Showing makes every row visible again, including rows hidden by CheckUpdate.
            For i As Integer = 0 To dgv1.RowCount - 1 Step 1
                If dgv1.Rows(i).Visible = False Then
                    dgv1.Rows(i).Visible = True
                End If
            Next
            For i As Integer = 0 To dgv2.RowCount - 1 Step 1
                If dgv2.Rows(i).Visible = False Then
                    dgv2.Rows(i).Visible = True
                End If
            Next
            For i As Integer = 0 To dgv3.RowCount - 1 Step 1
                If dgv3.Rows(i).Visible = False Then
                    dgv3.Rows(i).Visible = True
                End If
            Next
        Else
            My.Settings.ShowAll = False
            HideAllToolStripMenuItem.Text = "Show"

            ' Hiding here tests only for an empty URL, the same rule CheckUpdate applies.
            For i As Integer = 0 To dgv1.RowCount - 1 Step 1
                If dgv1.Rows(i).Cells(3).Value.ToString = "" Then
                    dgv1.Rows(i).Visible = False
                End If
            Next
            For i As Integer = 0 To dgv2.RowCount - 1 Step 1
                If dgv2.Rows(i).Cells(3).Value.ToString = "" Then
                    dgv2.Rows(i).Visible = False
                End If
            Next
            For i As Integer = 0 To dgv3.RowCount - 1 Step 1
                If dgv3.Rows(i).Cells(3).Value.ToString = "" Then
                    dgv3.Rows(i).Visible = False
                End If
            Next
        End If
        My.Settings.Save()
    End Sub
End Class

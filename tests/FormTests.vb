<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Runs the form in this process, beside the console runner, whose folder is the form's StartupPath.
' Update URLs are served by an HttpListener on 127.0.0.1.
Public Class FormTests
    Implements IDisposable

    ''' <summary>
    ''' Per-user folder where the form keeps its downloaded copies and its BackUps folder; the
    ''' update tests read files from here.
    ''' </summary>
    Private ReadOnly Updater As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "BoL", "Updater")
    Private ReadOnly Server As New HttpListener()
    ''' <summary>
    ''' Maps a request path without its leading slash to the body to serve. Tests fill it on their
    ''' own thread while Serve reads it on the listener thread.
    ''' </summary>
    Private ReadOnly Pages As New Dictionary(Of String, String)
    ''' <summary>
    ''' Ends with "/", so tests build script URLs by appending a page name such as "Custom.lua".
    ''' </summary>
    Private ReadOnly Url As String
    ''' <summary>
    ''' Every form shown through Open, kept so that Dispose can close them after each test.
    ''' </summary>
    Private ReadOnly Opened As New List(Of Form)

    Public Sub New()
        ' xUnit builds a new instance for each test, so every test starts from a fresh Scripts
        ' layout. SetShowAll(True) undoes tests that leave the shared Default settings with
        ' ShowAll off.
        Layout.Reset()
        SetShowAll(True)
        ' Port 0 makes the system pick a free loopback port. The probe is stopped before the
        ' HttpListener binds that port.
        Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Url = "http://127.0.0.1:" & CType(probe.LocalEndpoint, IPEndPoint).Port & "/"
        probe.Stop()
        Server.Prefixes.Add(Url)
        Server.Start()
        ' A background thread, so a blocked GetContext cannot keep the test process alive.
        Dim serving As New Threading.Thread(AddressOf Serve) With {.IsBackground = True}
        serving.Start()
    End Sub

    Private Sub Serve()
        Try
            While Server.IsListening
                ' Blocks until a request arrives. Server.Close in Dispose makes it throw one of
                ' the two caught exceptions, which ends the loop.
                Dim context = Server.GetContext()
                Dim page As String = Nothing
                ' AbsolutePath drops the query, so ".../Tracked.lua?a=1,b=2" looks up
                ' "Tracked.lua". An unregistered name such as "missing.lua" gets a 404.
                If Pages.TryGetValue(context.Request.Url.AbsolutePath.TrimStart("/"c), page) Then
                    Dim body = Text.Encoding.UTF8.GetBytes(page)
                    context.Response.OutputStream.Write(body, 0, body.Length)
                Else
                    context.Response.StatusCode = 404
                End If
                context.Response.Close()
            End While
        Catch ex As HttpListenerException
        Catch ex As ObjectDisposedException
        End Try
    End Sub

    ''' <summary>
    ''' Disposes the forms before closing the listener.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In Opened
            f.Dispose()
        Next
        Server.Close()
    End Sub

    ''' <summary>
    ''' Tests inspect the grids right after Show returns, so the form's listing and start-up checks
    ''' are already done by then.
    ''' </summary>
    Private Function Open() As frmBoLUpdate
        Dim f As New frmBoLUpdate()
        Opened.Add(f)
        f.Show()
        Return f
    End Function

    ' Runs the action while closing each message box it shows; returns their texts.
    Private Shared Function Dismissing(ByVal action As Action) As List(Of String)
        ' The timer ticks through the message loop, which a modal box keeps running, so boxes are
        ' closed while action is still blocked inside one.
        Dim shown As New List(Of String)
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       ' Matches boxes by their "Error" title. ToList copies the
                                       ' set first, because Close changes Application.OpenForms.
                                       For Each box In Application.OpenForms.OfType(Of Form)().Where(Function(x) x.Text = "Error").ToList()
                                           ' The shown text is read by reflection from the box's
                                           ' non-public msgbox_text field.
                                           shown.Add(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box))
                                           box.Close()
                                       Next
                                   End Sub
            timer.Start()
            action()
        End Using
        Return shown
    End Function

    Private Shared Function Grid(ByVal f As Form, ByVal name As String) As DataGridView
        ' Searches nested controls; indexing with (0) throws when no control has that name.
        Return f.Controls.Find(name, True)(0)
    End Function

    Private Shared Function Row(ByVal grid As DataGridView, ByVal name As String) As DataGridViewRow
        ' Column 0 holds the script name without ".lua". Single throws unless exactly one row
        ' matches.
        Return grid.Rows.Cast(Of DataGridViewRow)().Single(Function(r) r.Cells(0).Value = name)
    End Function

    Private Shared Function Item(ByVal f As Form, ByVal name As String) As ToolStripMenuItem
        Return f.MainMenuStrip.Items(name)
    End Function

    Private Shared Function Md5(ByVal content As String) As String
        ' Uppercase hex of the MD5 of the UTF-8 bytes, two digits per byte.
        Return String.Concat(Security.Cryptography.MD5.Create().ComputeHash(Text.Encoding.UTF8.GetBytes(content)).Select(Function(b) b.ToString("X2")))
    End Function

    ' Writes a script under Scripts, with the footer the updater keeps when a URL is given.
    Private Shared Function Script(ByVal name As String, ByVal content As String, Optional ByVal scriptUrl As String = Nothing) As String
        Dim file = Path.Combine(Layout.Folder, "Scripts", name)
        ' Example: ("print(3)", url) writes "print(3)\n\n--UPDATEURL=url\n--HASH=" plus the MD5 of
        ' "print(3)". The hash covers only the text before the footer.
        If scriptUrl IsNot Nothing Then content &= vbLf & vbLf & "--UPDATEURL=" & scriptUrl & vbLf & "--HASH=" & Md5(content) & vbLf
        IO.File.WriteAllText(file, content)
        Return file
    End Function

    Private Shared Sub EditUrl(ByVal grid As DataGridView, ByVal r As DataGridViewRow, ByVal value As String)
        ' Column 3 is the URL column. Going through BeginEdit and EndEdit commits the value the
        ' way a user edit would, so the form's edit handling runs.
        grid.CurrentCell = r.Cells(3)
        grid.BeginEdit(True)
        grid.EditingControl.Text = value
        grid.EndEdit()
    End Sub

    ''' <summary>
    ''' Looked up by name, since My.MySettings is not public to this assembly.
    ''' </summary>
    Private Shared ReadOnly SettingsType As Type = GetType(frmBoLUpdate).Assembly.GetType("BoLUpdater.My.MySettings")

    Private Shared Function NewSettings() As Object
        ' A fresh instance loads the saved values rather than the in-memory ones of Default, so it
        ' shows what was persisted.
        Return Activator.CreateInstance(SettingsType, True)
    End Function

    Private Shared Sub SetShowAll(ByVal value As Boolean)
        Dim settings As Object = SettingsType.GetProperty("Default").GetValue(Nothing)
        ' A late-bound property set on Object.
        settings.ShowAll = value
    End Sub

    <Fact>
    Public Sub ListsScriptsOnTheirTabsAndAppendsTheFooter()
        Dim custom = Script("Custom.lua", "print(1)" & vbLf)
        ' A name with this prefix goes to the second tab, shown abbreviated as "SAC - Kat".
        Script("SidasAutoCarryPlugin - Kat.lua", "print(2)" & vbLf)
        IO.File.WriteAllText(Path.Combine(Layout.Folder, "Scripts", "Common", "Lib.lua"), "lib = {}" & vbLf)
        Script("Tracked.lua", "print(3)", Url & "Tracked.lua?a=1,b=2")

        Dim f = Open()

        ' Sorted, because the listing order is not part of what is checked.
        Assert.Equal({"Custom", "Tracked"}, Grid(f, "dgv1").Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells(0).Value).OrderBy(Function(n) n))
        Assert.Equal("SAC - Kat", Grid(f, "dgv2").Rows(0).Cells(0).Value)
        Assert.Equal("Lib", Grid(f, "dgv3").Rows(0).Cells(0).Value)
        Dim lines = IO.File.ReadAllLines(custom)
        Assert.Equal({"print(1)", "", "", "--UPDATEURL=", "--HASH=" & Md5("print(1)" & vbLf)}, lines)
        ' The query and its commas are kept verbatim in the URL cell.
        Assert.Equal(Url & "Tracked.lua?a=1,b=2", Row(Grid(f, "dgv1"), "Tracked").Cells(3).Value)
        Assert.Equal(Md5("print(3)"), Row(Grid(f, "dgv1"), "Tracked").Cells(4).Value)
    End Sub

    <Fact>
    Public Sub ListsTheScriptManagerFolderInsteadOfScripts()
        Script("Custom.lua", "print(1)")
        ' With this folder present, the first tab lists it instead of Scripts, so Custom does not
        ' appear.
        Directory.CreateDirectory(Path.Combine(Layout.Folder, "Sidas_Script_Manager.Scripts"))
        IO.File.WriteAllText(Path.Combine(Layout.Folder, "Sidas_Script_Manager.Scripts", "Managed.lua"), "print(2)")

        Dim f = Open()

        Assert.Equal("Managed", Grid(f, "dgv1").Rows.Cast(Of DataGridViewRow)().Single().Cells(0).Value)
    End Sub

    <Fact>
    Public Sub WithoutCommonTellsAndGoesOnListing()
        ' A non-recursive delete works here because Reset leaves Common empty.
        Directory.Delete(Path.Combine(Layout.Folder, "Scripts", "Common"))
        Script("Custom.lua", "print(1)")
        Dim f As frmBoLUpdate = Nothing

        ' The message appears while the form opens, so Open runs inside Dismissing, and f is set
        ' from the lambda.
        Dim shown = Dismissing(Sub() f = Open())

        Assert.Equal({"Application was unable to find folder ""Common"""}, shown)
        Assert.Equal("Custom", Grid(f, "dgv1").Rows(0).Cells(0).Value)
    End Sub

    <Fact>
    Public Sub ChecksForUpdatesOnStartAndFromTheMenu()
        ' The served text matches the script, so the start-up check reports it as current.
        Pages("Custom.lua") = "print(1)"
        Script("Custom.lua", "print(1)", Url & "Custom.lua")

        Dim f = Open()
        Dim r = Row(Grid(f, "dgv1"), "Custom")
        Assert.Equal("Up To Date", r.Cells(1).ToolTipText)
        Assert.Equal("print(1)", IO.File.ReadAllText(Path.Combine(Updater, "Custom.lua")))
        Assert.True(Directory.Exists(Path.Combine(Updater, "BackUps")))

        ' Changing the served text makes the next check from the menu find a difference.
        Pages("Custom.lua") = "print(2)"
        Item(f, "CheckAllToolStripMenuItem").PerformClick()

        Assert.Equal("Out Of Date", r.Cells(1).ToolTipText)
        ' Tag True and image 0 on the first tab are how the form flags an out-of-date row.
        Assert.True(r.Tag)
        Assert.Equal(0, CType(f.Controls.Find("TabPage1", True)(0), TabPage).ImageIndex)
    End Sub

    <Fact>
    Public Sub MarksInvalidUrlsAndHidesRowsWithoutUrlWhileShowAllIsOff()
        ' Points at a page that is never registered, so the check gets a 404.
        Script("Broken.lua", "print(1)", Url & "missing.lua")
        Script("NoUrl.lua", "print(2)")
        ' Set before opening, so only the row without any URL starts hidden.
        SetShowAll(False)

        Dim f = Open()

        Dim broken = Row(Grid(f, "dgv1"), "Broken")
        Dim noUrl = Row(Grid(f, "dgv1"), "NoUrl")
        Assert.Equal("Ivalid URL or no URL", broken.Cells(1).ToolTipText)
        Assert.True(broken.Visible)
        Assert.Equal("Ivalid URL or no URL", noUrl.Cells(1).ToolTipText)
        Assert.False(noUrl.Visible)
    End Sub

    <Fact>
    Public Sub EditingTheUrlRewritesTheFooterAndChecksTheRow()
        ' Served text differs from the file, so checking the row after the edit reports it out of
        ' date.
        Pages("Custom.lua") = "print(2)"
        Dim custom = Script("Custom.lua", "print(1)")
        Dim f = Open()
        Dim grid1 = Grid(f, "dgv1")
        Dim r = Row(grid1, "Custom")

        EditUrl(grid1, r, Url & "Custom.lua")

        ' One blank line here because the content has no trailing newline; the hash is still that
        ' of the original text.
        Assert.Equal({"print(1)", "", "--UPDATEURL=" & Url & "Custom.lua", "--HASH=" & Md5("print(1)")}, IO.File.ReadAllLines(custom))
        Assert.Equal("Out Of Date", r.Cells(1).ToolTipText)
    End Sub

    <Fact>
    Public Sub RefusesPastebinUrls()
        Dim custom = Script("Custom.lua", "print(1)")
        Dim f = Open()
        Dim grid1 = Grid(f, "dgv1")
        Dim r = Row(grid1, "Custom")

        Dim shown = Dismissing(Sub() EditUrl(grid1, r, "http://pastebin.com/raw/abc"))

        Assert.Equal({"Pastebin is not a supported website!"}, shown)
        Assert.Equal("", r.Cells(3).Value)
        ' The second-to-last line is the URL line above the hash, which must stay empty after the
        ' refusal.
        Assert.Equal("--UPDATEURL=", IO.File.ReadAllLines(custom).Reverse().Skip(1).First())
    End Sub

    <Fact>
    Public Sub UpdateBacksUpAndReplacesTheScript()
        Pages("Custom.lua") = "print(2)"
        Dim custom = Script("Custom.lua", "print(1)", Url & "Custom.lua?a=1,b=2")
        Dim old = IO.File.ReadAllText(custom)
        Dim f = Open()
        Dim grid1 = Grid(f, "dgv1")
        Dim r = Row(grid1, "Custom")

        ' OnCellContentClick is protected, so it is raised by reflection with column 2 and the
        ' row's index, as a click on that cell would.
        GetType(DataGridView).GetMethod("OnCellContentClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grid1, {New DataGridViewCellEventArgs(2, r.Index)})

        ' The backup holds the whole old file, footer included.
        Assert.Equal(old, IO.File.ReadAllText(Path.Combine(Updater, "BackUps", "Custom.lua.bak")))
        ' StartsWith, because the footer follows the new text.
        Assert.StartsWith("print(2)", IO.File.ReadAllText(custom))
        Assert.Equal(Md5("print(2)"), r.Cells(4).Value)
        Assert.Equal("Up To Date", r.Cells(1).ToolTipText)
        ' A fresh check must still agree, since the stored hash now matches the served text.
        Item(f, "CheckAllToolStripMenuItem").PerformClick()
        Assert.Equal("Up To Date", r.Cells(1).ToolTipText)
    End Sub

    <Fact>
    Public Sub HideSavesShowAllForTheNextStart()
        Script("NoUrl.lua", "print(1)")
        Dim f = Open()
        Dim hide = Item(f, "HideAllToolStripMenuItem")
        Dim r = Row(Grid(f, "dgv1"), "NoUrl")
        Assert.True(r.Visible)

        hide.PerformClick()
        Assert.False(r.Visible)
        Assert.Equal("Show", hide.Text)
        ' A fresh settings instance shows that the toggle was saved for the next start.
        Assert.False(NewSettings().ShowAll)

        hide.PerformClick()
        Assert.True(r.Visible)
        Assert.Equal("Hide", hide.Text)
        Assert.True(NewSettings().ShowAll)
    End Sub
End Class

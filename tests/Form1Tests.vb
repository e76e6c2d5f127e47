Imports System.IO

' Runs Form1 as the program makes it, with stubs/ as the current folder. The tests share one
' class so that they run one at a time.
Public Class Form1Tests
    ''' <summary>
    ''' Climbs four folders up from the test binary's folder to reach stubs, so this path holds only
    ''' while the tests run from their usual build output folder.
    ''' </summary>
    Private Shared ReadOnly Stubs As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "stubs"))

    Public Sub New()
        ' xUnit makes a new instance for each test, so every test starts in stubs and Form1 finds
        ' its files relative to it.
        Directory.SetCurrentDirectory(Stubs)
    End Sub

    ''' <summary>
    ''' Handles queued window messages, including the engine's posted load completions, until the
    ''' time runs out; Pump(200) gives about twenty rounds of 10 ms.
    ''' </summary>
    Private Shared Sub Pump(milliseconds As Integer)
        Dim stopAt = Date.Now.AddMilliseconds(milliseconds)
        While Date.Now < stopAt
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    Private Shared Function StartClient() As Process
        Return Process.Start(Path.Combine(Stubs, "Tomenet.exe"))
    End Function

    <Fact>
    Public Sub StartKillsLeftoverClientWritesBrowserEmulationAndReadsMonsters()
        Const EmulationKey = "Software\Microsoft\Internet Explorer\Main\FeatureControl\FEATURE_BROWSER_EMULATION\"
        Dim valueName = Process.GetCurrentProcess.ProcessName & ".exe"
        ' Passing False means a missing key is no error, so the value checked below can only have
        ' been written by Form1.
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree(EmulationKey, False)
        ' The client runs before Form1 exists, so WaitForExit(5000) returns True only if Form1
        ' ends it during startup.
        Dim leftover = StartClient()
        Dim form As New Form1
        form.Show()
        Pump(200)
        Assert.True(leftover.WaitForExit(5000))
        Assert.Equal(11, Microsoft.Win32.Registry.CurrentUser.OpenSubKey(EmulationKey).GetValue(valueName))
        ' The field is private, so it is read through reflection by its name.
        Dim monsters = CType(GetType(Form1).GetField("monsters", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(form), Dictionary(Of String, String))
        Assert.Equal({"0", "1", "2", "3"}, monsters.Keys)
        Assert.Equal({"Moss crawler", "Lantern beetle", "Brann, the Bog Witch", "Pale owl"}, monsters.Values)
        form.Close()
    End Sub

    <Fact>
    Public Sub GalleryFollowsFormSizeExceptWhileSelected()
        Dim form As New Form1
        form.Show()
        form.WindowState = FormWindowState.Normal
        form.Size = New Size(900, 700)
        Pump(500)
        Assert.Equal(New Size(900, 700 - form.TabControl1.Bottom), form.WebBrowser2.Size)
        form.TabControl2.SelectedTab = form.TabPage10
        form.Size = New Size(800, 600)
        Pump(500)
        ' After TabPage10 is selected, shrinking the form to 800x600 must leave the browser at the
        ' size it had before.
        Assert.Equal(New Size(900, 700 - form.TabControl1.Bottom), form.WebBrowser2.Size)
        form.Close()
    End Sub

    <Fact>
    Public Sub CloseKillsClient()
        Dim form As New Form1
        form.Show()
        Pump(200)
        ' This client starts after the form is shown, so only Form1's closing can end it.
        Dim client = StartClient()
        form.Close()
        Assert.True(client.WaitForExit(5000))
    End Sub

    <Fact>
    Public Sub HomeNavigatesWebpage()
        Dim form As New Form1
        form.Show()
        form.TabControl2.SelectedTab = form.TabPage9
        Pump(200)
        Dim loaded As Uri = Nothing
        ' DocumentCompleted comes only after the posted load finishes, which is why the click is
        ' followed by a pump.
        AddHandler form.WebBrowser1.DocumentCompleted, Sub(sender, e) loaded = e.Url
        form.Button1.PerformClick()
        Pump(200)
        Assert.Equal(New Uri("http://www.tomenet.eu/"), loaded)
        form.Close()
    End Sub

    <Fact>
    Public Sub NextSearchesMonsterImagesUnlessStillLoading()
        Dim form As New Form1
        form.Show()
        form.TabControl2.SelectedTab = form.TabPage10
        Pump(200)
        Dim searches = {"Moss+crawler", "Lantern+beetle", "Brann,+the+Bog+Witch", "Pale+owl"}.Select(Function(name) "https://privatelee.com/images/?q=" & name)
        Dim navigated As New List(Of String)
        AddHandler form.WebBrowser2.Navigating, Sub(sender, e) navigated.Add(e.Url.AbsoluteUri)
        form.Button2.PerformClick()
        Assert.Contains(navigated.Single(), searches)
        ' No pump has run since the first click, so that load is unfinished; this click must start
        ' no search and leave Panel9 disabled.
        form.Button2.PerformClick()
        Assert.False(form.Panel9.Enabled)
        Assert.Single(navigated)
        Pump(200)
        form.Button2.PerformClick()
        Assert.Equal(2, navigated.Count)
        Assert.Contains(navigated(1), searches)
        Assert.True(form.Panel9.Enabled)
        form.Close()
    End Sub
End Class

' Starts a game client and hosts its windows inside this form: the main window and each recognised
' subwindow are reparented into panels with their frames stripped, and any other titled window of
' the client is closed. Form1_Load does the one-time embedding and layout. Timer1_Tick then keeps
' the hosted windows sized to the form, slides the message window by the scrollbar, and hands
' input focus back to the game. The window handles and Rect fields are shared by those two
' methods. Two browser controls show a web page and an image search for a random name, taken from
' the game's data file by LoadMonsters before Button2 can use it.
Imports System.Runtime.InteropServices

Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Window handles captured in Form1_Load. After SetParent, MoveWindow coordinates on them are
    ''' relative to the hosting panel, not the screen.
    ''' </summary>
    Private appWin As IntPtr
    Private msgWin As IntPtr
    Private chatWin As IntPtr
    Private equipWin As IntPtr
    Private invWin As IntPtr
    Private lagWin As IntPtr
    Private charWin As IntPtr
    Private graphWin As IntPtr
    Private webWin As IntPtr
    Private browserWin As IntPtr
    Private p As Process
    Private pm As Process
    Private pg As Process
    Private pe As Process
    Private pi As Process
    Private pl As Process
    Private pc As Process
    Private px As Process
    Private pb As Process
    Private MainRect As Rect = New Rect
    Private MessageRect As Rect = New Rect
    Private chatRect As Rect = New Rect
    Private equipRect As Rect = New Rect
    Private invRect As Rect = New Rect
    Private lagRect As Rect = New Rect
    Private graphRect As Rect = New Rect
    Private charRect As Rect = New Rect
    Private monsters As Dictionary(Of String, String)
    ''' <summary>
    ''' Four Integer members in Left, Top, Right, Bottom order, so GetWindowRect fills them in place
    ''' as screen coordinates. A window's height is Bottom minus Top.
    ''' </summary>
    Public Structure Rect
        Public Property Left As Integer
        Public Property Top As Integer
        Public Property Right As Integer
        Public Property Bottom As Integer
    End Structure

    Private Shared WM_CLOSE As UInt32 = &H10
    <DllImport("user32.dll")>
    Private Shared Function PostMessage(ByVal hWnd As IntPtr, ByVal Msg As UInteger, ByVal wParam As Integer, ByVal lParam As Integer) As Boolean
    End Function

    <DllImport("user32.dll")>
    Private Shared Function SetParent(ByVal hWndChild As IntPtr, ByVal hWndNewParent As IntPtr) As IntPtr
    End Function

    <DllImport("user32.dll")>
    Private Shared Function SetWindowLong(ByVal hWnd As IntPtr, ByVal nIndex As Integer, ByVal dwNewLong As Integer) As Integer
    End Function

    <DllImport("user32.dll", SetLastError:=True)>
    Private Shared Function MoveWindow(ByVal Handle As IntPtr, ByVal x As Int32, ByVal y As Int32, ByVal w As Int32, ByVal h As Int32, ByVal repaint As Boolean) As Boolean
    End Function

    <DllImport("user32.dll")>
    Public Shared Function FindWindow(ByVal sClass As String, ByVal sWindow As String) As Integer
    End Function

    <DllImport("user32.dll")>
    Public Shared Function GetWindowRect(ByVal hwnd As IntPtr, ByRef rectangle As Rect) As Boolean
    End Function

    <DllImport("user32.dll")>
    Public Shared Function SetForegroundWindow(ByVal hWnd As IntPtr) As Boolean
    End Function

    <DllImport("user32.dll")>
    Public Shared Function GetForegroundWindow() As IntPtr
    End Function

    ' Create Windows Client and bind it to our form. Be sure TomeNET is a valid name. This
    ' part will only work if all msgs go to msg subwindow.

    Public Sub New()
        ' Written before InitializeComponent creates the browser controls, so the per-process
        ' browser emulation value is already in place when they start.
        Dim MyRegKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\Microsoft\Internet Explorer\Main\FeatureControl\FEATURE_BROWSER_EMULATION\")
        'the name appears to need to be the name of the process starting the browser.
        MyRegKey.SetValue(Process.GetCurrentProcess.ProcessName & ".exe", 11)
        MyRegKey.Close()
        ' Fills the name table and seeds Rnd, which Button2_Click both rely on.
        LoadMonsters()
        Randomize()
        InitializeComponent()
    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Clears clients left running by name, so the scan below sees only windows of the client
        ' started here.
        For Each proc As Process In Process.GetProcessesByName("TomeNET")
            proc.Kill()
        Next
        Me.Top = 0
        Me.Left = 0
        Me.WebBrowser1.Top = 0
        Me.WebBrowser1.Left = 0
        WebBrowser1.Height = Height - 250
        WebBrowser1.Width = Width - 250
        WebBrowser1.ObjectForScripting = True
        WebBrowser1.ScriptErrorsSuppressed = True
        p = Process.Start("Tomenet.exe")
        ' MainWindowHandle can still be zero until the new process has created its window and gone
        ' idle.
        p.WaitForInputIdle()
        appWin = p.MainWindowHandle
        p.WaitForInputIdle()
        SetParent(appWin, Me.Panel1.Handle)
        ' Index -16 is the window style, and the value leaves only the visible bit. This drops
        ' caption and borders, so the window sits flat inside the panel.
        SetWindowLong(appWin, -16, &H10000000)
        Do
            ' A window closed below can end the client. WaitForInputIdle then throws, and the scan
            ' goes on without waiting.
            Try
                p.WaitForInputIdle()
            Catch ex As InvalidOperationException
            End Try
            ' Process objects are fetched fresh on each pass, so titles reflect the windows
            ' already moved. Each match restarts the Do loop. Exit Do is reached only after a full
            ' pass finds no process whose main window title matches or is non-empty.
            For Each proc As Process In Process.GetProcessesByName("TomeNET")
                If proc.MainWindowTitle = "Game messages" Then
                    proc.WaitForInputIdle()
                    msgWin = proc.MainWindowHandle
                    SetParent(msgWin, Panel2.Handle)
                    SetWindowLong(msgWin, -16, &H10000000)
                    pm = proc
                    Continue Do
                End If

                If proc.MainWindowTitle = "Chat" Then
                    proc.WaitForInputIdle()
                    chatWin = proc.MainWindowHandle
                    SetParent(chatWin, Panel3.Handle)
                    SetWindowLong(chatWin, -16, &H10000000)
                    pg = proc
                    Continue Do
                End If

                If proc.MainWindowTitle = "Equipment" Then
                    proc.WaitForInputIdle()
                    equipWin = proc.MainWindowHandle
                    proc.WaitForInputIdle()
                    SetParent(equipWin, Panel4.Handle)
                    SetWindowLong(equipWin, -16, &H10000000)
                    GetWindowRect(equipWin, MessageRect)
                    ' The panel is made as tall as a control allows, so its own height never cuts
                    ' off the hosted window; only its position decides what shows.
                    Panel4.Height = 32767
                    Continue Do
                End If

                If proc.MainWindowTitle = "Inventory" Then
                    proc.WaitForInputIdle()
                    invWin = proc.MainWindowHandle
                    proc.WaitForInputIdle()
                    SetParent(invWin, Panel5.Handle)
                    SetWindowLong(invWin, -16, &H10000000)
                    GetWindowRect(invWin, MessageRect)
                    Panel5.Height = 32767
                    Continue Do
                End If

                If proc.MainWindowTitle = "Term-7" Then
                    proc.WaitForInputIdle()
                    lagWin = proc.MainWindowHandle
                    proc.WaitForInputIdle()
                    SetParent(lagWin, Panel7.Handle)
                    SetWindowLong(lagWin, -16, &H10000000)
                    GetWindowRect(lagWin, MessageRect)
                    Panel7.Height = 32767
                    Continue Do
                End If

                If proc.MainWindowTitle = "Term-6" Then
                    proc.WaitForInputIdle()
                    graphWin = proc.MainWindowHandle
                    proc.WaitForInputIdle()
                    SetParent(graphWin, Panel6.Handle)
                    SetWindowLong(graphWin, -16, &H10000000)
                    GetWindowRect(graphWin, MessageRect)
                    Panel6.Height = 32767
                    Continue Do
                End If

                If proc.MainWindowTitle = "Character overview" Then
                    proc.WaitForInputIdle()
                    charWin = proc.MainWindowHandle
                    proc.WaitForInputIdle()
                    SetParent(charWin, Panel8.Handle)
                    SetWindowLong(charWin, -16, &H10000000)
                    GetWindowRect(charWin, MessageRect)
                    Panel8.Height = 32767
                    Continue Do
                End If

                ' Any other titled window of the client is asked to close. This keeps its output
                ' out of the way, and also lets the loop end.
                If proc.MainWindowTitle <> "" Then
                    proc.CloseMainWindow()
                    Continue Do
                End If
            Next
            Exit Do
        Loop

        MessageRect = New Rect
        GetWindowRect(msgWin, MessageRect)
        ' The panel is lifted by the window's height so only its lower part appears above
        ' TabControl2. Example: height 400, TabControl2.Top 500, TabControl1.Height 350 gives -400
        ' + 500 - 200 = -100.
        Panel2.Top = -(MessageRect.Bottom - MessageRect.Top) + TabControl2.Top - (TabControl1.Height - 150)
        Panel2.Height = 32767
        MainRect = New Rect
        GetWindowRect(chatWin, chatRect)
        Panel3.Top = -(chatRect.Bottom - chatRect.Top) + TabControl2.Top - (TabControl1.Height - 150)
        Panel3.Height = 32767
        MessageRect = New Rect
        GetWindowRect(appWin, MainRect)
        chatRect = New Rect
        Panel1.BringToFront()
        ' Every hosted window is stretched to the whole form at the panel's origin; the panel and
        ' tab bounds then clip what is visible.
        MoveWindow(appWin, 0, 0, Me.Width, Me.Height, True)
        MoveWindow(msgWin, 0, 0, Me.Width, Me.Height, True)
        MoveWindow(chatWin, 0, 0, Me.Width, Me.Height, True)
        MoveWindow(equipWin, 0, 0, Me.Width, Me.Height, True)
        MoveWindow(invWin, 0, 0, Me.Width, Me.Height, True)
        MoveWindow(lagWin, 0, 0, Me.Width, Me.Height, True)
        MoveWindow(charWin, 0, 0, Me.Width, Me.Height, True)
        MoveWindow(graphWin, 0, 0, Me.Width, Me.Height, True)
        MoveWindow(webWin, 0, 0, Me.Width, Me.Height, True)
        GetWindowRect(msgWin, MessageRect)
        VScrollBar1.AllowDrop = True
        ' Range 0 to 40 with a start of 30. Timer1_Tick maps 30 to no offset, lower values to
        ' pushing the message window down, and values above 30 to lifting it up.
        VScrollBar1.Maximum = 40
        VScrollBar1.Minimum = 0
        VScrollBar1.Value = 30
    End Sub


    ''' <summary>
    ''' Ends every client process by name, so the hosted windows do not outlive the form.
    ''' </summary>
    Public Sub Form1_FormClosing(sender As Object, e As EventArgs) Handles Me.FormClosing
        For Each proc As Process In Process.GetProcessesByName("TomeNET")
            proc.Kill()
        Next
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Layout and focus handling pause while a browser tab is shown or the scrollbar has focus,
        ' so those controls keep keyboard input and the scroll position is not fought over.
        If Not ((TabControl2.SelectedTab.Text = "Webpage") Or (TabControl2.SelectedTab.Text = "Gallery") Or
            VScrollBar1.ContainsFocus Or VScrollBar1.Focused) Then

            MoveWindow(appWin, 0, 0, Me.Width, Me.Height, True)
            MoveWindow(chatWin, 0, 0, Me.Width, Me.Height, True)
            MoveWindow(equipWin, 0, 0, Me.Width, Me.Height, True)
            MoveWindow(invWin, 0, 0, Me.Width, Me.Height, True)
            MoveWindow(lagWin, 0, 0, Me.Width, Me.Height, True)
            MoveWindow(charWin, 0, 0, Me.Width, Me.Height, True)
            MoveWindow(graphWin, 0, 0, Me.Width, Me.Height, True)
            MessageRect = New Rect
            GetWindowRect(msgWin, MessageRect)
            ' Uses Panel2.Top from the previous tick, before it is recomputed below. Example:
            ' TabControl1.Top 600, Panel2.Top -100, scrollbar 15 gives (30 - 15) * 700 / 30 = 350
            ' pixels down.
            MoveWindow(msgWin, 0, CInt((30 - VScrollBar1.Value) * ((TabControl1.Top) - Panel2.Top) / 30), Me.Width, Me.Height, True)
            Panel2.Top = -(MessageRect.Bottom - MessageRect.Top) + TabControl2.Top - (TabControl1.Height - 150)
            Panel2.Height = 32767
            MainRect = New Rect
            GetWindowRect(chatWin, chatRect)
            Panel3.Top = -(chatRect.Bottom - chatRect.Top) + TabControl2.Top - (TabControl1.Height - 150)
            Panel3.Height = 32767
            MessageRect = New Rect
            GetWindowRect(appWin, MainRect)
            chatRect = New Rect
            Panel1.BringToFront()
            Dim currentf As IntPtr
            currentf = GetForegroundWindow()
            ' Only when this form or one of its own panels or tabs holds the foreground is focus
            ' passed to the game window. Other applications keep focus.
            If currentf = Me.Handle OrElse currentf = Panel1.Handle OrElse currentf = Panel2.Handle OrElse currentf = Panel3.Handle OrElse currentf = Panel4.Handle OrElse currentf = Panel5.Handle OrElse currentf = Panel6.Handle OrElse currentf = Panel7.Handle OrElse currentf = Panel8.Handle OrElse currentf = TabControl1.Handle OrElse currentf = TabControl2.Handle _
                OrElse currentf = TabPage1.Handle OrElse currentf = TabPage2.Handle OrElse currentf = TabPage3.Handle OrElse currentf = TabPage4.Handle OrElse currentf = TabPage5.Handle OrElse currentf = TabPage6.Handle OrElse currentf = TabPage7.Handle OrElse currentf = TabPage8.Handle Then
                SetForegroundWindow(appWin)
            End If
            WebBrowser2.Height = Me.Height - TabControl1.Bottom
            WebBrowser2.Width = Me.Width
        End If
    End Sub

    ''' <summary>
    ''' Reads lines of the form "N:&lt;id&gt;:&lt;name&gt;". Keys are consecutive strings "0", "1",
    ''' ..., so Button2_Click can choose one by a random integer.
    ''' </summary>
    Private Sub LoadMonsters()
        Dim index = 0


        Dim sr As New System.IO.StreamReader("lib\game\r_info.txt")
        Dim thisline As String = sr.ReadLine()
        monsters = New Dictionary(Of String, String)
        While Not thisline Is Nothing
            Dim fields As String() = thisline.Split(":"c)
            ' Upper bound above 1 means at least three fields, so fields(2) exists.
            If fields.GetUpperBound(0) > 1 Then
                If fields(0) = "N" Then
                    Console.WriteLine(fields(2))
                    ' Repeated names are skipped, and index only advances on an add, so keys stay
                    ' contiguous from "0" to Count - 1.
                    If Not monsters.ContainsValue(fields(2)) Then
                        monsters.Add(CStr(index), fields(2))
                        index = index + 1
                    End If
                End If
            End If
            thisline = sr.ReadLine()
        End While
        sr.Close()

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' A click is ignored while a navigation is still in progress.
        If Not WebBrowser1.IsBusy Then
            WebBrowser1.Navigate("www.tomenet.eu")
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' While a search is still loading, Panel9 stays disabled and no new name is picked.
        If WebBrowser2.IsBusy Then
            Me.Panel9.Enabled = False
        Else
            ' Rnd is in [0, 1), so Int of it times Count lies in 0 to Count - 1. Example: Count
            ' 500 and Rnd 0.4271 give 213.55, floored to key "213".
            Dim monster As String = monsters(CStr(CInt(Int(Rnd() * monsters.Count))))
            ' Spaces become plus signs so a multi-word name fits in the query string.
            monster = monster.Replace(" ", "+")
            WebBrowser2.Navigate("https://privatelee.com/images/?q=" + monster)
            Me.Panel9.Enabled = True
        End If
    End Sub

End Class

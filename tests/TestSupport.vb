Imports System.Threading

''' <summary>
''' Shared test plumbing: a fresh main form (the program's own default instance Form1) and a
''' closer for the modal dialogs the program opens (message boxes, the EULA).
''' </summary>
Friend Module TestSupport

    ''' <summary>The titles and texts of the dialogs closed since the last FreshForm.</summary>
    Public ClosedDialogs As New List(Of String)
    Private WithEvents closer As New System.Windows.Forms.Timer With {.Interval = 50}

    Private Sub closer_Tick(sender As Object, e As EventArgs) Handles closer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.Modal Then
                ' Mono draws a message box's text itself and keeps it in msgbox_text.
                Dim message As Reflection.FieldInfo = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                ClosedDialogs.Add(f.Text & ": " & If(message IsNot Nothing, message.GetValue(f), String.Join(" ", f.Controls.Cast(Of Control).Select(Function(c) c.Text))))
                f.DialogResult = If(AnswerYes, DialogResult.Yes, DialogResult.OK)
                f.Close()
            End If
        Next
    End Sub

    ''' <summary>What a Yes/No message box is answered with.</summary>
    Public AnswerYes As Boolean = True

    ''' <summary>
    ''' Disposes the default Form1 and loads a new one, as the program's start does. Dialogs it
    ''' opens on the way are closed and recorded.
    ''' </summary>
    Public Function FreshForm() As elveTec.Form1
        closer.Start()
        ClosedDialogs.Clear()
        Dim old As elveTec.Form1 = elveTec.My.MyProject.Forms.m_Form1
        If old IsNot Nothing Then
            old.Close()
            old.Dispose()
            elveTec.My.MyProject.Forms.m_Form1 = Nothing
        End If
        Dim f As elveTec.Form1 = elveTec.My.MyProject.Forms.Form1
        f.Show()
        Pump(100)
        Return f
    End Function

    ''' <summary>Runs the message loop (timers, dialogs) for the given milliseconds.</summary>
    Public Sub Pump(ms As Integer)
        Dim sw As Stopwatch = Stopwatch.StartNew()
        Do
            Application.DoEvents()
            Thread.Sleep(5)
        Loop While sw.ElapsedMilliseconds < ms
    End Sub
    ''' <summary>
    ''' Starts the program with the given settings.dat line and the given part and protocol
    ''' chosen from its menus.
    ''' </summary>
    Public Function StartWith(settings As String) As elveTec.Form1
        FreshForm()
        IO.File.WriteAllText(modSupport.SettingsFile.Replace("\", "/"), settings)
        Return FreshForm()
    End Function

    ''' <summary>Starts on PCAN and connects to the given test bus.</summary>
    Public Function Connect(bus As TestBus) As elveTec.Form1
        Dim f As elveTec.Form1 = StartWith("1,1,250000,0,True,False")
        f.tsConnect.PerformClick()
        Assert.True(modCAN.Connected)
        Return f
    End Function

    ''' <summary>
    ''' Gives the control the focus, as the user's click does, so that handlers acting only on the
    ''' user's changes run. Returns whether it took the focus: a disabled control cannot.
    ''' </summary>
    Public Function FocusAsUser(f As elveTec.Form1, c As Control) As Boolean
        f.Activate()
        c.Focus()
        Pump(100)
        Return c.Focused
    End Function

    ''' <summary>Stops (True) or restarts (False) the dialog closer, for a test that answers a dialog itself.</summary>
    Public Sub HoldCloser(hold As Boolean)
        closer.Enabled = Not hold
    End Sub

    ''' <summary>
    ''' Picks a part from the elveTec PN menu, whose submenu must be offered, then clicks the
    ''' protocol's Type menu item, if one is given.
    ''' </summary>
    Public Sub Pick(f As elveTec.Form1, part As String, Optional protocol As ToolStripItem = Nothing)
        Dim menus() As ToolStripMenuItem = {f.tb34044, f.tb40044, f.tb40010}
        Dim menu As ToolStripMenuItem = menus.Single(Function(m) m.DropDownItems.Cast(Of ToolStripItem).Any(Function(i) i.Text = part))
        Assert.True(menu.Available, part & " is offered in the elveTec PN menu")
        menu.DropDownItems.Cast(Of ToolStripItem).Single(Function(i) i.Text = part).PerformClick()
        If protocol IsNot Nothing Then protocol.PerformClick()
    End Sub
End Module

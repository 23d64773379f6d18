''' <summary>
''' The hidden main window: the tray icon and its menu, and one hot key per job.
''' </summary>
Public Class fMain
    Inherits Form

    ''' <summary>
    ''' The tray icon is the program's only visible surface; its context menu holds the two items
    ''' below.
    ''' </summary>
    Friend WithEvents NotifyIcon1 As New NotifyIcon()
    Friend WithEvents mConfiguration As New ToolStripMenuItem("Configuration")
    Friend WithEvents mExit As New ToolStripMenuItem("Exit")
    ''' <summary>
    ''' The number of hot key ids (0 to iHotKeys-1) registered now, kept so that the next
    ''' RegisterHotKeys unregisters exactly those, even after the job count has changed.
    ''' </summary>
    Private iHotKeys As Integer

    Private Declare Function RegisterHotKey Lib "user32" (ByVal hWnd As IntPtr, ByVal id As Integer, ByVal fsModifiers As Integer, ByVal vk As Integer) As Integer
    Private Declare Function UnregisterHotKey Lib "user32" (ByVal hWnd As IntPtr, ByVal id As Integer) As Integer

    Public Sub New()
        ShowInTaskbar = False
        NotifyIcon1.Icon = My.Resources.search4doc
        NotifyIcon1.Text = "HotConnect"
        NotifyIcon1.ContextMenuStrip = New ContextMenuStrip()
        NotifyIcon1.ContextMenuStrip.Items.AddRange({mConfiguration, mExit})
        NotifyIcon1.Visible = True
    End Sub

    ' The window is never shown: Show only creates its handle.
    Protected Overrides Sub SetVisibleCore(value As Boolean)
        ' Creating the handle here triggers OnHandleCreated, so the hot keys are registered
        ' although the window stays hidden.
        If Not IsHandleCreated Then CreateHandle()
        MyBase.SetVisibleCore(False)
    End Sub

    Protected Overrides Sub OnHandleCreated(e As EventArgs)
        MyBase.OnHandleCreated(e)
        RegisterHotKeys()
    End Sub

    ' The HotKey setting is a Keys value; its Shift, Control and Alt bits become MOD_SHIFT, MOD_CONTROL, MOD_ALT.
    Friend Sub RegisterHotKeys()
        ' Drops the ids from the previous registration; on the first call iHotKeys is 0 and
        ' nothing is unregistered.
        For i = 0 To iHotKeys - 1
            UnregisterHotKey(Handle, i)
        Next
        iHotKeys = My.Settings.Jobs.Count
        For i = 0 To iHotKeys - 1
            ' Val of an empty or non-numeric setting is 0 (Keys.None), so that job gets no hot
            ' key. Example: F with Control and Alt is stored as 393286, which gives modifiers 1 Or
            ' 2 = 3 and key code 70.
            Dim k As Keys = CType(Val(My.Settings.HotKey(i)), Keys)
            Dim iMods As Integer = IIf(k And Keys.Alt, 1, 0) Or IIf(k And Keys.Control, 2, 0) Or IIf(k And Keys.Shift, 4, 0)
            ' The hot key id is the job's index, which WndProc turns back into iSelected.
            If (k And Keys.KeyCode) <> Keys.None Then RegisterHotKey(Handle, i, iMods, k And Keys.KeyCode)
        Next
    End Sub

    Protected Overrides Sub WndProc(ByRef m As Message)
        ' &H312 is WM_HOTKEY, and its WParam is the id given to RegisterHotKey, which is the job
        ' index.
        If m.Msg = &H312 Then
            iSelected = m.WParam.ToInt32()
            RunJob()
        End If
        MyBase.WndProc(m)
    End Sub

    ' Runs the job that iSelected names with the selected text.
    Friend Sub RunJob()
        ' Unless the job takes the clipboard as it is, Ctrl+C first copies the current selection
        ' into it; either way the trimmed clipboard text is the value.
        If Not sTOb(My.Settings.UseClipboard(iSelected)) Then SendKeys.SendWait("^c")
        Dim v As String = Trim(Clipboard.GetText())
        ' Mode 1 appends %, mode 2 prepends it and mode 3 does both; mode 4 pads with underscores,
        ' e.g. "4711" with ContextLeft 1 and ContextRight 2 gives "_4711__". Any other mode leaves
        ' the value as it is.
        If sTOb(My.Settings.WildCards(iSelected)) Then
            Select Case My.Settings.SearchMode(iSelected)
                Case "1" : v = v & "%"
                Case "2" : v = "%" & v
                Case "3" : v = "%" & v & "%"
                Case "4" : v = StrDup(CInt(My.Settings.ContextLeft(iSelected)), "_") & v & StrDup(CInt(My.Settings.ContextRight(iSelected)), "_")
            End Select
        End If
        Select Case My.Settings.ArchivType(iSelected)
            Case "1", "2"
                Dim sSearch As String = ""
                For Each sField In Split(My.Settings.Fields(iSelected), "|")
                    ' Each Fields entry is "Name,number", and the search string lists number and
                    ' value for each field. Numbers from 64 to 127 get the value twice, e.g.
                    ' "Date,64" adds "64,v,v," where "Customer,13" adds "13,v,".
                    Dim iNumber As Integer = CInt(Split(sField, ",")(1))
                    sSearch &= iNumber & "," & v & "," & IIf(iNumber >= 64 And iNumber <= 127, v & ",", "")
                Next
                Dim lSessionHandle As Integer = GetDocuWareHandle("", "")
                ' With a negative handle the job ends without searching; otherwise the session is
                ' freed after SearchDocument returns.
                If lSessionHandle < 0 Then Exit Sub
                SearchDocument(iSelected, v, sSearch, lSessionHandle)
                FreeDocuWareHandle(lSessionHandle, False)
            Case "3"
                ' The escaped value is appended directly, so the configured address must end with
                ' its query parameter, e.g. "...&q=".
                Process.Start(My.Settings.WebClientUrl(iSelected) & Uri.EscapeDataString(v))
            Case "4"
                Process.Start("https://www.google.com/search?q=" & Uri.EscapeDataString(v))
            Case "5"
                ' Type 5 only puts the prepared value, wildcards included, back on the clipboard.
                Clipboard.SetText(v)
            Case "6"
                ' The WildCards setting is passed along here as well, on top of any % already
                ' added to v above.
                Process.Start(GetJobArchivUrl(My.Settings.JAUrl(iSelected), My.Settings.JAUser(iSelected), My.Settings.JASignature(iSelected),
                    My.Settings.JAResultID(iSelected), My.Settings.WebFields(iSelected), sTOb(My.Settings.WildCards(iSelected)), v))
        End Select
    End Sub

    Private Sub mConfiguration_Click(sender As Object, e As EventArgs) Handles mConfiguration.Click
        Using f As New fConfig()
            f.ShowDialog()
        End Using
        ' The dialog may have added, removed or re-keyed jobs, so all hot keys are registered
        ' again.
        RegisterHotKeys()
    End Sub

    Private Sub mExit_Click(sender As Object, e As EventArgs) Handles mExit.Click
        ' End stops the process at once without the usual closing of forms, so the tray icon is
        ' hidden here first.
        NotifyIcon1.Visible = False
        End
    End Sub
End Class

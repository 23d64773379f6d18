' Edits a list of jobs whose settings are kept as parallel string collections in the application
' settings, with each job at the same index in every collection. Picking a job in cJobId copies
' its entries into the controls. bApply writes the controls back at that index and saves; bSave
' does the same and then closes, and bCancel reloads the last saved settings. Creating or deleting
' a job adds or removes one entry in every collection through JobSettings, so the indexes stay
' aligned. Field lists come from a cabinet's ADF file, which is either read directly or located
' through the toolkit session calls.
Imports Kjs.AppLife.Update
Imports SecuLib
Imports System.Threading

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class fConfig
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label25 As Label
    Friend WithEvents jaUser As TextBox
    Friend WithEvents Label24 As Label
    Friend WithEvents jaResultID As NumericUpDown
    Friend WithEvents Button9 As Button
    Friend WithEvents Button8 As Button
    Friend WithEvents jaClipBoard As TextBox

    Dim Lang As String = Thread.CurrentThread.CurrentUICulture.TwoLetterISOLanguageName
    Dim bClicked As Boolean
    Dim bDW5 As Boolean
    Dim cColor As System.Drawing.Color

    Dim PassedConfig As Integer
    Dim fLoading As Boolean = False

    Dim fcID As String = ""
    ''' <summary>
    ''' Holds the names of key codes 0 to 135, so a key code is its index here; values with no Keys
    ''' name hold their number as text.
    ''' </summary>
    Dim sKeyName(135) As String

    Public Sub New()
        InitializeComponent()
    End Sub

    ' Every per-job setting, so that they grow and shrink together.
    Private Function JobSettings() As Specialized.StringCollection()
        ' All 23 collections must stay the same length, because index i in each of them belongs to
        ' the same job.
        With My.Settings
            Return {.Jobs, .ArchivType, .DW4Archiv, .DW5Archiv, .UseIndexFilter, .IndexFilter, .ForceResult, .UseProcess,
                    .ProcessField, .UseIndexFilterProcess, .Fields, .WebFields, .HotKey, .WildCards, .SearchMode, .ContextLeft,
                    .ContextRight, .UseClipboard, .WebClientUrl, .JAUrl, .JASignature, .JAUser, .JAResultID}
        End With
    End Function

    Private Function ArchivTypes() As RadioButton()
        Return {rbADF4, rbADF5, rbWebClient, rbGoogle, rbClip, rbJobArchive}
    End Function

    Private Function SearchModes() As RadioButton()
        Return {rbSearch1, rbSearch2, rbSearch3, rbSearch4}
    End Function

    ' A choice is stored as the number of its checked button, "0" for none.
    Private Sub ShowChoice(buttons() As RadioButton, sValue As String)
        ' Button n is stored as n + 1. For example, "3" checks rbWebClient, while "0" or "" checks
        ' none.
        For n = 0 To UBound(buttons)
            buttons(n).Checked = (CStr(n + 1) = sValue)
        Next
    End Sub

    Private Function Chosen(buttons() As RadioButton) As String
        ' FindIndex gives -1 when nothing is checked, so the result is "0"; if rbClip is checked
        ' it gives 4, so the result is "5".
        Return CStr(Array.FindIndex(buttons, Function(rb) rb.Checked) + 1)
    End Function

    ' The part after the last comma: the GUID of a cabinet item, the number of a field item.
    Private Function LastPart(s As String) As String
        ' With no comma, InStrRev gives 0 and the whole string comes back. For example, "Field,65"
        ' gives "65".
        Return Mid(s, InStrRev(s, ",") + 1)
    End Function

    ' The number that a number box shows: under Mono, its Value may not yet have taken in what was typed.
    Private Function ShownNumber(n As NumericUpDown) As String
        ' Val reads the leading number, so "12abc" gives 12 and "" gives 0; the value is then
        ' clamped into Minimum..Maximum before it is stored and returned.
        n.Value = Math.Min(Math.Max(CDec(Val(n.Text)), n.Minimum), n.Maximum)
        Return CStr(n.Value)
    End Function

    Private Sub fConfig_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        For i = 0 To UBound(sKeyName)
            sKeyName(i) = CType(i, Keys).ToString()
        Next
        For Each sJob In My.Settings.Jobs
            cJobId.Items.Add(sJob)
        Next
        ' Reselects the job index held in iSelected when it is still in range, otherwise the first
        ' job; selecting fills all controls through cJobId_SelectedIndexChanged.
        If cJobId.Items.Count > 0 Then cJobId.SelectedIndex = IIf(iSelected < cJobId.Items.Count, iSelected, 0)
    End Sub

    Private Sub cJobId_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cJobId.SelectedIndexChanged
        Dim i As Integer = cJobId.SelectedIndex
        If i < 0 Then Exit Sub
        With My.Settings
            tSelJob.Text = .Jobs(i)
            ShowChoice(ArchivTypes(), .ArchivType(i))
            tDW4Archiv.Text = .DW4Archiv(i)
            ' Clears the field lists first, so a job whose type is not "1" and whose cabinet
            ' lookup fails shows no stale fields.
            FillFields("")
            cDW5Archives.SelectedIndex = -1
            If .DW5Archiv(i) <> "" Then
                For Each sCabinet As String In cDW5Archives.Items
                    ' Setting SelectedItem raises cDW5Archives_SelectedIndexChanged, which may
                    ' fill the field lists from that cabinet; for type "1" the step below replaces
                    ' them again.
                    If LastPart(sCabinet) = .DW5Archiv(i) Then cDW5Archives.SelectedItem = sCabinet
                Next
                ' A stored value that matches no loaded item is added as an item of its own, so it
                ' stays visible and LastPart gives it back unchanged on Apply.
                If cDW5Archives.SelectedIndex < 0 Then cDW5Archives.SelectedIndex = cDW5Archives.Items.Add(.DW5Archiv(i))
            End If
            If .ArchivType(i) = "1" Then FillFields(.DW4Archiv(i))
            For n = 0 To cFields.Items.Count - 1
                ' Fields are stored joined with "|". An item is checked only when its exact
                ' "Name,Number" text is among them, so stored fields no longer in the list are
                ' dropped on the next Apply.
                cFields.SetItemChecked(n, Split(.Fields(i), "|").Contains(cFields.Items(n)))
            Next
            lbWF.Text = .WebFields(i)
            ' The stored number carries the modifier flags and the key code together. For example,
            ' Ctrl + F5 is 131072 + 116 = 131188, and masking with KeyCode gives back 116 for the
            ' name lookup.
            Dim k As Keys = CType(Val(.HotKey(i)), Keys)
            cCtrlKey.Checked = (k And Keys.Control) <> 0
            cAltKey.Checked = (k And Keys.Alt) <> 0
            cShiftKey.Checked = (k And Keys.Shift) <> 0
            tKeyCode.Text = IIf((k And Keys.KeyCode) <> 0, sKeyName(k And Keys.KeyCode), "")
            ShowKeyCombi()
            cWildCards.Checked = sTOb(.WildCards(i))
            ShowChoice(SearchModes(), .SearchMode(i))
            ContextLeft.Value = Val(.ContextLeft(i))
            ContextRight.Value = Val(.ContextRight(i))
            ' Setting Checked in code raises no Click, so the handler is called directly to enable
            ' or disable the search controls.
            cWildCards_Click(cWildCards, EventArgs.Empty)
            cForceResult.Checked = sTOb(.ForceResult(i))
            cbxClip.Checked = sTOb(.UseClipboard(i))
            cUseProcess.Checked = sTOb(.UseProcess(i))
            ' IndexOf gives -1 for a field not in the list, which leaves no process field
            ' selected.
            cProzess.SelectedIndex = cProzess.Items.IndexOf(.ProcessField(i))
            cUseIndexFilter.Checked = sTOb(.UseIndexFilter(i))
            cUseFilterProcess.Checked = sTOb(.UseIndexFilterProcess(i))
            tFilter.Items.Clear()
            ' Empty parts are skipped, so a stored "" gives an empty filter list.
            For Each sFilter In Split(.IndexFilter(i), "|")
                If sFilter <> "" Then tFilter.Items.Add(sFilter)
            Next
            tWCUrl.Text = .WebClientUrl(i)
            tWebClientFile.Text = .WebClientUrl(i)
            jaURL.Text = .JAUrl(i)
            jaSignature.Text = .JASignature(i)
            jaUser.Text = .JAUser(i)
            ' An empty stored value gives 0, which is raised to the box's Minimum.
            jaResultID.Value = Math.Max(Val(.JAResultID(i)), jaResultID.Minimum)
        End With
    End Sub

    ' The fields of a cabinet, "Name,Number" in the [FIELDS] section of its ADF file.
    Private Sub FillFields(sAdf As String)
        cFields.Items.Clear()
        tFilterField.Items.Clear()
        cProzess.Items.Clear()
        ' Reads "count" and then the keys "1" up to that count; the same entry fills the field,
        ' filter-field and process lists, so they always match.
        For i = 1 To Val(ReadIni(sAdf, "FIELDS", "count"))
            Dim sField As String = ReadIni(sAdf, "FIELDS", CStr(i))
            cFields.Items.Add(sField)
            tFilterField.Items.Add(sField)
            cProzess.Items.Add(sField)
        Next
    End Sub

    Private Sub ShowKeyCombi()
        tKeyCombi.Text = IIf(cCtrlKey.Checked, "Ctrl + ", "") & IIf(cAltKey.Checked, "Alt + ", "") & IIf(cShiftKey.Checked, "Shift + ", "") & tKeyCode.Text
    End Sub

    Private Sub tKeyCode_KeyDown(sender As Object, e As KeyEventArgs) Handles tKeyCode.KeyDown
        e.SuppressKeyPress = True
        ' Keys pressed alone as modifiers are ignored, and so are key codes past the end of
        ' sKeyName. SuppressKeyPress keeps the typed character out of the box.
        If e.KeyCode = Keys.ControlKey Or e.KeyCode = Keys.Menu Or e.KeyCode = Keys.ShiftKey Or e.KeyCode > UBound(sKeyName) Then Exit Sub
        tKeyCode.Text = sKeyName(e.KeyCode)
        cCtrlKey.Checked = e.Control
        cAltKey.Checked = e.Alt
        cShiftKey.Checked = e.Shift
        ShowKeyCombi()
    End Sub

    Private Sub bApply_Click(sender As Object, e As EventArgs) Handles bApply.Click
        Dim i As Integer = cJobId.SelectedIndex
        If i >= 0 Then
            With My.Settings
                .ArchivType(i) = Chosen(ArchivTypes())
                .DW4Archiv(i) = tDW4Archiv.Text
                .DW5Archiv(i) = LastPart(cDW5Archives.Text)
                .Fields(i) = String.Join("|", cFields.CheckedItems.Cast(Of String)())
                .WebFields(i) = lbWF.Text
                ' A name not found in sKeyName gives -1, which is raised to 0, so only the
                ' modifier flags are stored.
                Dim k As Keys = Math.Max(Array.IndexOf(sKeyName, tKeyCode.Text), 0)
                .HotKey(i) = CStr(k Or IIf(cCtrlKey.Checked, Keys.Control, 0) Or IIf(cAltKey.Checked, Keys.Alt, 0) Or IIf(cShiftKey.Checked, Keys.Shift, 0))
                .WildCards(i) = bTOs(cWildCards.Checked)
                .SearchMode(i) = Chosen(SearchModes())
                .ContextLeft(i) = ShownNumber(ContextLeft)
                .ContextRight(i) = ShownNumber(ContextRight)
                .ForceResult(i) = bTOs(cForceResult.Checked)
                .UseClipboard(i) = bTOs(cbxClip.Checked)
                .UseProcess(i) = bTOs(cUseProcess.Checked)
                .ProcessField(i) = cProzess.Text
                .UseIndexFilter(i) = bTOs(cUseIndexFilter.Checked)
                .UseIndexFilterProcess(i) = bTOs(cUseFilterProcess.Checked)
                ' Entries are joined with "|" and split on it when loaded, so a "|" inside a
                ' filter value comes back as separate entries.
                .IndexFilter(i) = String.Join("|", tFilter.Items.Cast(Of String)())
                .WebClientUrl(i) = tWCUrl.Text
                tWebClientFile.Text = tWCUrl.Text
                .JAUrl(i) = jaURL.Text
                .JASignature(i) = jaSignature.Text
                .JAUser(i) = jaUser.Text
                .JAResultID(i) = ShownNumber(jaResultID)
            End With
        End If
        ' Saving happens even when no job is selected, so job creation, deletion and renaming are
        ' persisted here too.
        My.Settings.Save()
    End Sub

    Private Sub bSave_Click(sender As Object, e As EventArgs) Handles bSave.Click
        bApply_Click(sender, e)
        Close()
    End Sub

    Private Sub bCancel_Click(sender As Object, e As EventArgs) Handles bCancel.Click
        ' Reload discards every in-memory change since the last save, including jobs created,
        ' deleted or renamed in this session.
        My.Settings.Reload()
        Close()
    End Sub

    Private Sub createJob_Click(sender As Object, e As EventArgs) Handles createJob.Click
        For Each c In JobSettings()
            ' Every collection gets an empty entry, so a new job has no button choices checked and
            ' no fields. For example, with two jobs the new one gets index 2 and the name "Job 3".
            c.Add("")
        Next
        Dim i As Integer = My.Settings.Jobs.Count - 1
        My.Settings.Jobs(i) = "Job " & (i + 1)
        ' Adding and selecting the item shows the new, empty job through
        ' cJobId_SelectedIndexChanged.
        cJobId.SelectedIndex = cJobId.Items.Add(My.Settings.Jobs(i))
    End Sub

    Private Sub delJob_Click(sender As Object, e As EventArgs) Handles delJob.Click
        Dim i As Integer = cJobId.SelectedIndex
        If i < 0 Then Exit Sub
        For Each c In JobSettings()
            ' Removing index i from every collection shifts the later jobs down by one in all of
            ' them alike.
            c.RemoveAt(i)
        Next
        cJobId.Items.RemoveAt(i)
        If cJobId.Items.Count > 0 Then cJobId.SelectedIndex = 0
    End Sub

    Private Sub bRename_Click(sender As Object, e As EventArgs) Handles bRename.Click
        Dim i As Integer = cJobId.SelectedIndex
        If i < 0 Then Exit Sub
        My.Settings.Jobs(i) = tSelJob.Text
        cJobId.Items(i) = tSelJob.Text
    End Sub

    ' The six targets are one choice, though they stand in two containers.
    Private Sub ArchivType_CheckedChanged(sender As Object, e As EventArgs) Handles rbADF4.CheckedChanged, rbADF5.CheckedChanged, rbWebClient.CheckedChanged, rbGoogle.CheckedChanged, rbClip.CheckedChanged, rbJobArchive.CheckedChanged
        ' Unchecking the other buttons raises this handler again for each of them; this exit stops
        ' that from going any further.
        If Not CType(sender, RadioButton).Checked Then Exit Sub
        For Each rb In ArchivTypes()
            If rb IsNot sender Then rb.Checked = False
        Next
    End Sub

    Private Sub cWildCards_Click(sender As Object, e As EventArgs) Handles cWildCards.Click
        For Each c As Control In {rbSearch1, rbSearch2, rbSearch3, rbSearch4, ContextLeft, ContextRight}
            c.Enabled = cWildCards.Checked
        Next
    End Sub

    Private Sub openDW4Adf_Click(sender As Object, e As EventArgs) Handles openDW4Adf.Click
        OpenFileDialog.Filter = "ADF (*.adf)|*.adf"
        If OpenFileDialog.ShowDialog() <> DialogResult.OK Then Exit Sub
        tDW4Archiv.Text = OpenFileDialog.FileName
        FillFields(tDW4Archiv.Text)
    End Sub

    Private Sub loadDW5Archiv_Click(sender As Object, e As EventArgs) Handles loadDW5Archiv.Click
        Dim lSessionHandle As Integer = GetDocuWareHandle("", "")
        ' A negative handle means no session was opened, and the list is then left as it was.
        If lSessionHandle < 0 Then Exit Sub
        Dim sArchives As String = GetArchives(lSessionHandle)
        ' The session is freed before the list is built, because the result is already held in the
        ' string.
        FreeDocuWareHandle(lSessionHandle, False)
        cDW5Archives.Items.Clear()
        For Each sCabinet In Split(sArchives, ";")
            If sCabinet <> "" Then cDW5Archives.Items.Add(sCabinet)
        Next
    End Sub

    ' Items are "Name,GUID"; the toolkit maps the GUID to its ADF file.
    Private Sub cDW5Archives_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cDW5Archives.SelectedIndexChanged
        If cDW5Archives.SelectedIndex < 0 Then Exit Sub
        Dim lSessionHandle As Integer = GetDocuWareHandle("", "")
        If lSessionHandle < 0 Then Exit Sub
        ' The call writes into a buffer of 256 null characters; the nulls it leaves are stripped
        ' before the path is used.
        Dim sArchive As String = New String(vbNullChar, 256)
        Dim lStatus As Integer = DWTKGetADFFileFromGUID(lSessionHandle, LastPart(cDW5Archives.Text), sArchive, 256)
        FreeDocuWareHandle(lSessionHandle, False)
        ' On a negative status the field lists keep their previous content.
        If lStatus >= 0 Then FillFields(Replace(sArchive, vbNullChar, ""))
    End Sub

    Private Sub bFilterAdd_Click(sender As Object, e As EventArgs) Handles bFilterAdd.Click
        Dim iNumber As Integer = Val(LastPart(tFilterField.Text))
        ' An entry reads "Name,Number -> value". Field numbers 64 to 127 also get ",to", so for
        ' example "Field,70" with 1 and 5 gives "Field,70 -> 1,5".
        tFilter.Items.Add(tFilterField.Text & " -> " & tFilterValue.Text & IIf(iNumber >= 64 And iNumber <= 127, "," & tFilterValueTo.Text, ""))
    End Sub

    Private Sub bFilterRemove_Click(sender As Object, e As EventArgs) Handles bFilterRemove.Click
        tFilter.Items.Remove(tFilter.SelectedItem)
    End Sub

    Private Sub bDelFilter_Click(sender As Object, e As EventArgs) Handles bDelFilter.Click
        tFilter.Items.Clear()
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        TabControl.SelectedTab = TabPage4
    End Sub

    ' Each wizard control is one part of the address; the search value is appended at its end.
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ' rbWebClient's address is built only here; the p parameter is "V", "RL", or "S" when
        ' neither of the first two radio buttons is checked.
        tWCUrl.Text = "http://" & _wizIP.Text & "/" & _wizInst.Text & IIf(chk65.Checked, "/WebClient", "/DWWebClient") &
            "/Integration?org=" & _wizInt.Text & "&fc=" & _wizGUID.Text & IIf(_wizWin.Checked, "&lc=Windows", "") &
            "&p=" & IIf(_wizRadioButton1.Checked, "V", IIf(_wizRadioButton2.Checked, "RL", "S")) & "&q="
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        ' Opens the address with the system's default handler for it.
        Process.Start(tWCUrl.Text)
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        ' Uses the current, unsaved control values; ShownNumber also writes the typed number back
        ' into jaResultID.
        jaTest.Text = GetJobArchivUrl(jaURL.Text, jaUser.Text, jaSignature.Text, ShownNumber(jaResultID), lbWF.Text, cWildCards.Checked, "", True)
    End Sub

End Class

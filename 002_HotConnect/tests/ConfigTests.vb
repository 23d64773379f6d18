Imports System.Collections.Specialized

''' <summary>
''' Each test drives fConfig through its controls as a user would and checks MySettings, where every
''' job setting is a StringCollection indexed by job.
''' </summary>
Public Class ConfigTests
    Implements IDisposable

    ''' <summary>
    ''' Dispose closes this form after each test, so every test must call Open.
    ''' </summary>
    Private f As fConfig

    ' Opens the configuration as the tray menu does.
    Private Sub Open()
        f = New fConfig()
        ' Show, not ShowDialog, returns at once, so the test can go on clicking while the form is
        ' open.
        f.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        f.Dispose()
    End Sub

    ' A first run: no settings yet.
    <Fact>
    Public Sub FirstJobIsSetUpAndAppliedAsTyped()
        ' Reset restores the defaults, so no job exists before createJob.
        MySettings.Default.Reset()
        Open()
        f.createJob.PerformClick()
        f.tSelJob.Text = "Lookup"
        ' bRename gives the job the name typed into tSelJob.
        f.bRename.PerformClick()
        f.rbJobArchive.Checked = True
        f.cCtrlKey.Checked = True
        f.cAltKey.Checked = True
        ' HotKey is expected as the decimal Keys value of F with Control and Alt, the form that
        ' RegisterHotKeys reads back with Val.
        f.tKeyCode.Text = "F"
        f.cWildCards.Checked = True
        f.rbSearch4.Checked = True
        ' Typed into the number boxes, which do not take it in at once under Mono.
        f.ContextLeft.Text = "2"
        f.cbxClip.Checked = True
        f.jaResultID.Text = "7"
        f.lbWF.Text = "Invoice"
        f.bApply.PerformClick()
        ' What a restart reads: the saved user settings.
        MySettings.Default.Reload()
        With MySettings.Default
            Assert.Equal({"Lookup"}, .Jobs.Cast(Of String))
            ' Expected values: type 6 from rbJobArchive, the hot key, wildcards on, search mode 4,
            ' context 2 left and 0 right (never typed), clipboard on, then result id and web
            ' fields.
            Assert.Equal({"6", CStr(Keys.F Or Keys.Control Or Keys.Alt), "1", "4", "2", "0", "1", "7", "Invoice"},
                         {.ArchivType(0), .HotKey(0), .WildCards(0), .SearchMode(0), .ContextLeft(0), .ContextRight(0), .UseClipboard(0), .JAResultID(0), .WebFields(0)})
        End With
    End Sub

    <Fact>
    Public Sub DeleteKeepsEveryJobSettingInStep()
        ' Starts with one job; two are created and the one at index 1 is deleted.
        SetJob("Jobs=First", "ArchivType=1")
        Open()
        f.createJob.PerformClick()
        f.rbGoogle.Checked = True
        f.bApply.PerformClick()
        f.createJob.PerformClick()
        f.rbClip.Checked = True
        f.bApply.PerformClick()
        f.cJobId.SelectedIndex = 1
        f.delJob.PerformClick()
        ' After the delete, every StringCollection setting must hold two entries, so no list falls
        ' out of step with Jobs.
        For Each p In GetType(MySettings).GetProperties()
            If p.PropertyType Is GetType(StringCollection) Then Assert.Equal(2, CType(p.GetValue(MySettings.Default), StringCollection).Count)
        Next
        ' The survivor created third is named "Job 3", and its archive type 5 has moved to index
        ' 1.
        Assert.Equal({"First", "Job 3"}, MySettings.Default.Jobs.Cast(Of String))
        Assert.Equal({"1", "5"}, MySettings.Default.ArchivType.Cast(Of String))
    End Sub

    <Fact>
    Public Sub IndexFilterListIsEditedAndStored()
        ' A filter entry is "Field,number -> value", a range is written "from,to", and entries are
        ' joined by "|", as the later check shows.
        SetJob("ArchivType=1", "DW4Archiv=" & WriteAdf(), "Fields=Customer,13", "IndexFilter=Year,30 -> 2024")
        Open()
        ' The field list comes from the ADF in alphabetical order; only the saved Fields entry is
        ' checked.
        Assert.Equal({"Customer,13", "Date,64", "InvoiceNo,12", "Process,20", "Year,30"}, f.cFields.Items.Cast(Of String))
        Assert.Equal({"Customer,13"}, f.cFields.CheckedItems.Cast(Of String))
        f.TabControl.SelectedTab = f.TabPage3
        f.tFilterField.SelectedItem = "Date,64"
        f.tFilterValue.Text = "2024-01-01"
        f.tFilterValueTo.Text = "2024-12-31"
        f.bFilterAdd.PerformClick()
        f.tFilterField.SelectedItem = "InvoiceNo,12"
        f.tFilterValue.Text = "47%"
        f.bFilterAdd.PerformClick()
        f.tFilter.SelectedIndex = 0
        ' Removing index 0 drops the loaded Year filter and leaves the two that were added.
        f.bFilterRemove.PerformClick()
        f.bApply.PerformClick()
        Assert.Equal("Date,64 -> 2024-01-01,2024-12-31|InvoiceNo,12 -> 47%", MySettings.Default.IndexFilter(0))
        ' bDelFilter clears the whole list, which is stored as "".
        f.bDelFilter.PerformClick()
        f.bApply.PerformClick()
        Assert.Equal("", MySettings.Default.IndexFilter(0))
    End Sub

    <Fact>
    Public Sub WizardBuildsTheWebClientAddressAndOpensIt()
        SetJob("Jobs=First", "ArchivType=3")
        Open()
        ' Button6 opens the wizard, and Button4 builds the address from its fields: org from the
        ' integration name, fc from the GUID, and p=RL with the second radio button.
        f.Button6.PerformClick()
        f._wizIP.Text = "archive.local"
        f._wizInst.Text = "dw"
        f.chk65.Checked = True
        f._wizInt.Text = "Org1"
        f._wizGUID.Text = "6f1c"
        f._wizRadioButton2.Checked = True
        f.Button4.PerformClick()
        Assert.Equal("http://archive.local/dw/WebClient/Integration?org=Org1&fc=6f1c&p=RL&q=", f.tWCUrl.Text)
        ' Button5 opens the address unchanged; Opened returns the address it logged.
        Assert.Equal(f.tWCUrl.Text, Opened(AddressOf f.Button5.PerformClick))
    End Sub

    <Fact>
    Public Sub LoadCabinetsListsThemAndChoosingOneFillsTheFieldLists()
        ' DWTK_ARCHIVES names the folder holding only the test ADF, so the expected cabinet list
        ' is just "Invoices" with GUID 6f1c.
        Environment.SetEnvironmentVariable("DWTK_ARCHIVES", IO.Path.GetDirectoryName(WriteAdf()))
        SetJob("Jobs=First", "ArchivType=2")
        Open()
        f.loadDW5Archiv.PerformClick()
        Assert.Equal({"Invoices,6f1c"}, f.cDW5Archives.Items.Cast(Of String))
        ' Choosing a cabinet fills the result, filter and process field lists from the same ADF.
        f.cDW5Archives.SelectedIndex = 0
        Dim fields = {"Customer,13", "Date,64", "InvoiceNo,12", "Process,20", "Year,30"}
        Assert.Equal(fields, f.cFields.Items.Cast(Of String))
        Assert.Equal(fields, f.tFilterField.Items.Cast(Of String))
        Assert.Equal(fields, f.cProzess.Items.Cast(Of String))
    End Sub
End Class

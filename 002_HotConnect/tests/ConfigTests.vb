Imports System.Collections.Specialized

Public Class ConfigTests
    Implements IDisposable

    Private f As fConfig

    ' Opens the configuration as the tray menu does.
    Private Sub Open()
        f = New fConfig()
        f.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        f.Dispose()
    End Sub

    <Fact>
    Public Sub CreatedJobIsSetUpAndApplied()
        SetJob("Jobs=First", "ArchivType=1")
        Open()
        f.createJob.PerformClick()
        f.tSelJob.Text = "Lookup"
        f.bRename.PerformClick()
        f.rbJobArchive.Checked = True
        f.cCtrlKey.Checked = True
        f.cAltKey.Checked = True
        f.tKeyCode.Text = "F"
        f.cWildCards.Checked = True
        f.rbSearch4.Checked = True
        f.ContextLeft.Value = 2
        f.cbxClip.Checked = True
        f.jaResultID.Value = 7
        f.lbWF.Text = "Invoice"
        f.bApply.PerformClick()
        ' What a restart reads: the saved user settings.
        MySettings.Default.Reload()
        With MySettings.Default
            Assert.Equal({"First", "Lookup"}, .Jobs.Cast(Of String))
            Assert.Equal({"6", CStr(Keys.F Or Keys.Control Or Keys.Alt), "1", "4", "2", "0", "1", "7", "Invoice"},
                         {.ArchivType(1), .HotKey(1), .WildCards(1), .SearchMode(1), .ContextLeft(1), .ContextRight(1), .UseClipboard(1), .JAResultID(1), .WebFields(1)})
        End With
    End Sub

    <Fact>
    Public Sub DeleteKeepsEveryJobSettingInStep()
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
        For Each p In GetType(MySettings).GetProperties()
            If p.PropertyType Is GetType(StringCollection) Then Assert.Equal(2, CType(p.GetValue(MySettings.Default), StringCollection).Count)
        Next
        Assert.Equal({"First", "Job 3"}, MySettings.Default.Jobs.Cast(Of String))
        Assert.Equal({"1", "5"}, MySettings.Default.ArchivType.Cast(Of String))
    End Sub

    <Fact>
    Public Sub IndexFilterListIsEditedAndStored()
        SetJob("ArchivType=1", "DW4Archiv=" & WriteAdf(), "Fields=Customer,13", "IndexFilter=Year,30 -> 2024")
        Open()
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
        f.bFilterRemove.PerformClick()
        f.bApply.PerformClick()
        Assert.Equal("Date,64 -> 2024-01-01,2024-12-31|InvoiceNo,12 -> 47%", MySettings.Default.IndexFilter(0))
        f.bDelFilter.PerformClick()
        f.bApply.PerformClick()
        Assert.Equal("", MySettings.Default.IndexFilter(0))
    End Sub
End Class

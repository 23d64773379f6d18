' Wraps the DWTK toolkit calls for the rest of the program. GetDocuWareHandle finds the installed
' client through registry install paths, makes its folder reachable through PATH, obtains or
' reuses a session handle and starts the client when it is not running. SearchDocument and
' GetResultHandle take that handle, open a file cabinet and run searches driven by per-job
' settings, while GetArchives and ReadIni read cabinet lists and cabinet INI values.
' FreeDocuWareHandle ends the session and so comes after the other calls on the same handle.
' Toolkit errors go through WriteLog, and message texts follow the UI language held in Lang.
Imports System.Runtime.InteropServices
Imports System.Threading
Imports Microsoft.Win32

Module mFN
    Public iSelected As Integer
    Private iLastPos As Integer
    Private iGlobalResult As Integer
    ''' <summary>
    ''' Read once; only the exact code "en" selects the English message texts, and every other
    ''' two-letter code falls through to the German ones.
    ''' </summary>
    Private Lang As String = Thread.CurrentThread.CurrentUICulture.TwoLetterISOLanguageName
    ''' <summary>
    ''' Returns the session handle, or -1 after any toolkit or environment failure. A positive
    ''' lPreSession is reused instead of creating a new handle. If neither registry path yields an
    ''' install folder, the method shows a message, hides the tray icon and ends the program with
    ''' End instead of returning.
    ''' </summary>
    Public Function GetDocuWareHandle(sUser As String, sPwd As String, Optional lPreSession As Integer = 0) As Integer
        Dim lStatus, lSessionHandle, lResult As Integer
        Dim sLocalPath4, sLocalPath5, sPath As String
        sLocalPath4 = ""
        sLocalPath5 = ""
        sPath = ""
        Dim sLocalPath As String
        Dim rKey As RegistryKey
        Try
            ' The native key is tried first and the WOW6432Node copy only when the native key is
            ' absent. A missing LOCALPATH value throws inside the Try and leaves sLocalPath5
            ' empty.
            rKey = My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\DOCUWARE\DOCUWARE\500", False)
            If (Not rKey Is Nothing) Then
                sLocalPath5 = rKey.GetValue("LOCALPATH").ToString()
                rKey.Close()
            Else
                rKey = My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\WOW6432Node\DOCUWARE\DOCUWARE\500", False)
                If (Not rKey Is Nothing) Then
                    sLocalPath5 = rKey.GetValue("LOCALPATH").ToString()
                    rKey.Close()
                End If
            End If
        Catch ex As Exception

        End Try
        Try
            ' The version-4 path is read independently and is used only when the version-5 path
            ' stays empty.
            rKey = My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\DOCUNET\DOCUWARE\400", False)
            If (Not rKey Is Nothing) Then
                sLocalPath4 = rKey.GetValue("LOCALPATH").ToString()
                rKey.Close()

            End If
        Catch ex As Exception

        End Try

        'DocuWare path
        Try
            sPath = Environment.GetEnvironmentVariable("PATH").ToString()
        Catch ex As Exception
            MsgBox("1 " + ex.Message)
            GetDocuWareHandle = -1
            Exit Function
        End Try
        ' Leading and trailing backslashes are removed so the PATH test below can check both the
        ' bare folder and the folder plus one backslash; e.g. "C:\DW\" becomes "C:\DW".
        sLocalPath4 = sLocalPath4.Trim("\"c)
        sLocalPath5 = sLocalPath5.Trim("\"c)
        ' A non-empty version-5 path wins, and the same emptiness test later picks which
        ' running-check call is made, so both decisions follow the same install.
        If sLocalPath5 <> "" Then
            sLocalPath = sLocalPath5
        Else
            sLocalPath = sLocalPath4
        End If
        If sLocalPath = "" Then
            MsgBox(IIf(Lang = "en", "No DocuWare installation found on your system.", "Es wurde keine DocuWare Installation auf Ihrem System gefunden.") _
             , MsgBoxStyle.Critical)
            fMain.NotifyIcon1.Visible = False
            End
        End If

        'DocuWare path in PATH
        Try
            ' Case-insensitive substring test; PATH is changed only when the folder appears
            ' neither with nor without a trailing backslash. SetEnvironmentVariable without a
            ' target changes the variable for this process only.
            If InStr(UCase(sPath), UCase(sLocalPath)) < 1 And InStr(UCase(sPath), UCase(sLocalPath & "\")) < 1 Then
                sPath = sLocalPath
                Environment.SetEnvironmentVariable("PATH", "%SystemRoot%\system32;%SystemRoot%;" & sPath)
            End If
        Catch ex As Exception
            MsgBox("2 " + ex.Message)
            GetDocuWareHandle = -1
            Exit Function
        End Try
        ' With SilentMode on, the toolkit registry flag is set to 1 before a session is created;
        ' FreeDocuWareHandle writes 0 again when it ends the client.
        If My.Settings.SilentMode Then
            SetReg(1)
        End If

        'get DW handle
        lSessionHandle = lPreSession

        ' A handle below 1, including the default 0, means none was passed in and a fresh one is
        ' requested. Negative status codes signal failure for every toolkit call in this module.
        If lSessionHandle < 1 Then
            Try
                lStatus = DWTKGetSessionHandle(0, lSessionHandle)
                If lStatus < 0 Then
                    WriteLog(IIf(Lang = "en", "Error creating toolkit instance ", "Fehler beim Erzeugen der Toolkit Instanz ") & lStatus)
                    GetDocuWareHandle = -1
                    Exit Function
                End If
            Catch ex As Exception
                MsgBox("3 " + ex.Message)
                GetDocuWareHandle = -1
                Exit Function
            End Try
        End If

        ' lResult receives the running state; 0 means not running and triggers the start call
        ' below.
        If sLocalPath5 <> "" Then
            Try
                lStatus = DWTKIsDocuWareRunning(lSessionHandle, lResult)
                If lStatus < 0 Then
                    WriteLog(IIf(Lang = "en", "Error checking if DocuWare is running", "Fehler beim Prüfen ob DocuWare läuft ") & lStatus)
                    GetDocuWareHandle = -1
                    Exit Function
                End If
            Catch ex As Exception
                MsgBox("4 " + ex.Message)
                GetDocuWareHandle = -1
                Exit Function
            End Try
        Else
            Try
                lStatus = DWTKIsDW4Running(lSessionHandle, lResult)
                If lStatus < 0 Then
                    WriteLog(IIf(Lang = "en", "Error checking if DocuWare is running", "Fehler beim Prüfen ob DocuWare läuft ") & lStatus)
                    GetDocuWareHandle = -1
                    Exit Function
                End If
            Catch ex As Exception
                MsgBox("5 " + ex.Message)
                GetDocuWareHandle = -1
                Exit Function
            End Try
        End If

        'start DocuWare if not running
        If lResult = 0 Then
            Try
                lStatus = DWTKStartDocuWareEx(lSessionHandle, "", "", 45, 2)
                If lStatus < 0 Then
                    WriteLog(IIf(Lang = "en", "Error starting DocuWare ", "Fehler beim Starten von DocuWare ") & lStatus)
                    GetDocuWareHandle = -1
                    Exit Function
                End If
            Catch ex As Exception
                MsgBox("6 " + ex.Message)
                GetDocuWareHandle = -1
                Exit Function
            End Try
        End If

        Try
            ' The same end-operation call also opens FreeDocuWareHandle. Its status is not checked
            ' here; only an exception makes the method return -1.
            lStatus = DWTKEndArchiveOperation(lSessionHandle)
        Catch ex As Exception
            MsgBox("7 " + ex.Message)
            GetDocuWareHandle = -1
            Exit Function
        End Try
        GetDocuWareHandle = lSessionHandle
    End Function

    ''' <summary>
    ''' Errors are swallowed and the return value is never set, so callers always get 0.
    ''' </summary>
    Public Function FreeDocuWareHandle(lSessionHandle As Integer, bEndDw As Boolean) As Integer
        Try
            DWTKEndArchiveOperation(lSessionHandle)
            ' With bEndDw the client is also shut down and the silent-mode flag cleared. The
            ' session handle is freed last in either case, so it stays valid for the calls before
            ' it.
            If bEndDw Then
                DWTKEndDocuWare(lSessionHandle)
                SetReg(0)
            End If
            DWTKFreeSessionHandle(lSessionHandle)
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Returns False only on toolkit errors, and True when the search ran, including when nothing
    ''' was found. JobID indexes every per-job settings collection. The caller's criteria get the
    ''' configured index filter. With ForceResult the search is handed straight to the client.
    ''' Otherwise hits are counted first to choose between opening the single hit, repeating the
    ''' search as a final one, or building new criteria from the first hit's process field.
    ''' </summary>
    Public Function SearchDocument(JobID As Integer, sSearchValue As String, sSearch As String, lSessionHandle As Integer) As Boolean
        Dim lStatus, lResultHandle As Integer
        Dim sIndexFilter, sArchiv As String
        ' ArchivType "1" selects the version-4 cabinet setting; any other value uses the version-5
        ' one.
        If My.Settings.ArchivType(JobID) = "1" Then
            sArchiv = My.Settings.DW4Archiv(JobID)
        Else
            sArchiv = My.Settings.DW5Archiv(JobID)
        End If
        Dim sArchive As String = New String(vbNullChar, 256)
        ' A value whose second character is a colon, or one starting with two backslashes, is used
        ' as a file path as it stands. Anything else is resolved by DWTKGetADFFileFromGUID into
        ' the 256-character buffer. E.g. "C:\x.adf" is kept, while a GUID string is resolved.
        If Mid(sArchiv, 2, 1) <> ":" And Mid(sArchiv, 1, 2) <> "\\" Then
            lStatus = DWTKGetADFFileFromGUID(lSessionHandle, sArchiv, sArchive, 256)
            If lStatus < 0 Then
                WriteLog(IIf(Lang = "en", "Error accesing file cabinet ", "Fehler beim Zugriff auf das Archiv ") & lStatus)
                Return False
            End If
        Else
            sArchive = sArchiv
        End If
        ' Reads displayname from section DN31 of the resolved cabinet file; it feeds only the
        ' status and log texts and is empty if the read fails.
        Dim sArchiveName As String = ReadIni(sArchive, "DN31", "displayname")
        fStatus.Text = IIf(Lang = "en", "HotConnect - Searching with configuration ", "HotConnect - Suche mit Konfiguration ") & My.Settings.Jobs(JobID)
        fStatus.Label1.Text = "Suche nach """ & sSearchValue & """ im Archiv """ & sArchiveName & """"
        fStatus.Show()
        ' DoEvents lets the status window paint before the blocking toolkit calls that follow.
        My.Application.DoEvents()
        lStatus = DWTKOpenArchive(lSessionHandle, sArchive)
        If lStatus < 0 Then
            WriteLog(IIf(Lang = "en", "Error accessing file cabinet ", "Fehler beim Öffnen des Archivs ") & lStatus)
            Return False
        End If
        sIndexFilter = ""
        If sTOb(My.Settings.UseIndexFilter(JobID)) Then
            ' After " -> " becomes "|", the parts alternate between a field description and its
            ' value. The second comma part of each description is taken, so "Name,12 ->
            ' Smith|Dept,14 -> Sales" becomes "12,Smith,14,Sales,". The loop stops at UBound - 1,
            ' so an odd part count leaves the last part unused.
            sIndexFilter = Replace(My.Settings.IndexFilter(JobID), " -> ", "|")
            Dim sFilter() As String = Split(sIndexFilter, "|")
            sIndexFilter = ""
            Dim i As Integer
            For i = 0 To UBound(sFilter) - 1 Step 2
                Dim sFilterField() As String = Split(sFilter(i), ",")
                sIndexFilter = sIndexFilter & sFilterField(1) & "," & sFilter(i + 1) & ","
            Next
            ' The filter is appended as it stands, so the caller's criteria must already end with
            ' a comma in the same field,value, format.
            sSearch = sSearch & sIndexFilter
        End If
        '############## Search #######################
        '############## NO process - in case of force result directly execute search ##########
        If sTOb(My.Settings.ForceResult(JobID)) Then
            ' Every final search passes -1 as the fourth argument. The searches whose hits are
            ' counted first pass 0. On this path no count is taken and the method returns straight
            ' after.
            lStatus = DWTKSearchDocument(lSessionHandle, sArchive, 0, -1, sSearch, lResultHandle)
            fStatus.Dispose()
            If lStatus < 0 Then
                WriteLog(IIf(Lang = "en", "Error searching in file cabinet ", "Fehler bei der Suche im Archiv ") & lStatus)
                Return False
            End If
            Return True
        Else

            ' This list is only inspected. Its handle is freed on every path below before another
            ' search or a return.
            lStatus = DWTKSearchDocument(lSessionHandle, sArchive, 0, 0, sSearch, lResultHandle)
            If lStatus < 0 Then
                WriteLog(IIf(Lang = "en", "Error searching in file cabinet", "Fehler bei Suche im Archiv ") & lStatus)
                Return False
            End If
            '############## Use process before filing to set more fields to fill sSearch by the process ##
            If sTOb(My.Settings.UseProcess(JobID)) Then
                ' Buffer of 500 null characters for the first hit's index data; leftover nulls are
                ' stripped after the call.
                Dim sIndexData As New String(vbNullChar, 500)
                Dim ProcessData() As String
                ' ProcessField is split on commas, and its second part is the field number
                ' compared below, so the setting needs at least one comma.
                Dim ProcessFields() As String = Split(My.Settings.ProcessField(JobID), ",")
                Dim i As Integer

                ' The hit count comes back as the status itself: negative means failure and 0
                ' means no hits.
                lStatus = DWTKGetResultCount(lSessionHandle, lResultHandle)
                If lStatus < 0 Then
                    WriteLog(IIf(Lang = "en", "Error getting result count", "Fehler beim Ermitteln der Trefferanzahl ") & lStatus)
                    lStatus = DWTKFreeResultListHandle(lSessionHandle, lResultHandle)
                    Return False
                Else
                    If lStatus = 0 Then
                        fStatus.Dispose()
                        WriteLog(IIf(Lang = "en", "No documents for search value """ & sSearchValue & """ found in file cabinet """ & sArchiveName & """.", "Es wurden keine Dokumente mit dem Suchbegriff """ & sSearchValue & """ im Archiv """ & sArchiveName & """ gefunden"))
                        lStatus = DWTKFreeResultListHandle(lSessionHandle, lResultHandle)
                        Return True
                    End If
                End If

                lStatus = DWTKGetIndexData(lSessionHandle, lResultHandle, 0, sIndexData, 500)
                If lStatus < 0 Then
                    WriteLog(IIf(Lang = "en", "Error getting process data ", "Fehler bei ermitteln des Prozesses ") & lStatus)
                    lStatus = DWTKFreeResultListHandle(lSessionHandle, lResultHandle)
                    Return False
                End If
                sSearch = ""
                ' Escaped commas ("\,") inside values are masked as "|" before the split on commas
                ' and restored when the value is copied, so "A\,B" stays one value. The parts then
                ' alternate between field number and value.
                sIndexData = Replace(sIndexData, vbNullChar, "")
                sIndexData = Replace(sIndexData, "\,", "|")
                ProcessData = Split(sIndexData, ",")
                For i = 0 To UBound(ProcessData) - 1 Step 2
                    ' Only the first matching field is used. A field number from 64 to 127 gets
                    ' its value written twice and any other number once; e.g. field 70 with value
                    ' X gives "70,X,X," and field 5 gives "5,X,". With no match, sSearch stays
                    ' empty.
                    If ProcessData(i) = ProcessFields(1) Then
                        If CInt(ProcessFields(1)) < 64 Or CInt(ProcessFields(1)) > 127 Then
                            sSearch = ProcessFields(1) & "," & Replace(ProcessData(i + 1), "|", "\,") & ","
                            Exit For
                        Else
                            sSearch = ProcessFields(1) & "," & Replace(ProcessData(i + 1), "|", "\,") & "," & Replace(ProcessData(i + 1), "|", "\,") & ","
                            Exit For
                        End If
                    End If
                Next
                ' The index filter joins the process-built criteria only when both the process
                ' filter option and the general filter option are "1".
                If sTOb(My.Settings.UseIndexFilterProcess(JobID)) And sTOb(My.Settings.UseIndexFilter(JobID)) Then
                    sSearch = sSearch & sIndexFilter
                End If
                ' The inspected list is freed and the handle reset before the final search runs on
                ' the process-built criteria.
                lStatus = DWTKFreeResultListHandle(lSessionHandle, lResultHandle)
                lResultHandle = 0
                lStatus = DWTKSearchDocument(lSessionHandle, sArchive, 0, -1, sSearch, lResultHandle)
                fStatus.Dispose()
                If lStatus < 0 Then
                    WriteLog(IIf(Lang = "en", "Error searching for process code ", "Fehler bei Suche nach Processcode im Archiv ") & lStatus)
                    Return False
                End If
                Return True
            End If

            lStatus = DWTKGetResultCount(lSessionHandle, lResultHandle)
            If lStatus < 0 Then
                WriteLog(IIf(Lang = "en", "Error getting result count ", "Fehler beim Ermitteln der Treffernazahl ") & lStatus)
                lStatus = DWTKFreeResultListHandle(lSessionHandle, lResultHandle)
                Return False
            End If
            If sTOb(My.Settings.ForceResult(JobID)) And lStatus > 0 Then lStatus = 2
            If lStatus = 0 Then
                fStatus.Dispose()
                WriteLog(IIf(Lang = "en", "No documents for search value """ & sSearchValue & """ found in file cabinet """ & sArchiveName & """.", "Es wurden keine Dokumente mit dem Suchbegriff """ & sSearchValue & """ im Archiv """ & sArchiveName & """ gefunden"))
                lStatus = DWTKFreeResultListHandle(lSessionHandle, lResultHandle)
                Return True
            End If
            ' Exactly one hit opens that document directly, in the viewer or the editor depending
            ' on OpenModeEdit, and the method then falls through to return True.
            If lStatus = 1 Then 'one document found process here and goto viewer
                If My.Settings.OpenModeEdit = False Then
                    lStatus = DWTKShowResult(lSessionHandle, lResultHandle, 0)
                Else
                    lStatus = DWTKEditResult(lSessionHandle, lResultHandle, 0)
                End If
                fStatus.Dispose()
                If lStatus < 0 Then
                    WriteLog(IIf(Lang = "en", "Error opening document ", "Fehler beim Anzeigen des Dokuments ") & lStatus)
                    lStatus = DWTKFreeResultListHandle(lSessionHandle, lResultHandle)
                    Return False
                End If
                lStatus = DWTKFreeResultListHandle(lSessionHandle, lResultHandle)
            Else 'more than one document found
                '########## immediately do same in case of multi result so there is no hit again
                lStatus = DWTKFreeResultListHandle(lSessionHandle, lResultHandle)
                lResultHandle = 0
                lStatus = DWTKSearchDocument(lSessionHandle, sArchive, 0, -1, sSearch, lResultHandle)
                fStatus.Dispose()
                If lStatus < 0 Then
                    WriteLog(IIf(Lang = "en", "Error searching in file cabinet ", "Fehler bei der Suche im Archiv ") & lStatus)
                    Return False
                End If
                Return True
            End If
        End If
        Return True
    End Function
    ''' <summary>
    ''' Opens the cabinet and returns a handle from a search with 0 as the fourth argument, or -1 on
    ''' failure. The handle is not freed here, so freeing it falls to the caller.
    ''' </summary>
    Public Function GetResultHandle(lSessionHandle As Integer, sArchiv As String, sSearch As String) As Integer
        Dim lStatus, lResultHandle As Integer
        lStatus = DWTKOpenArchive(lSessionHandle, sArchiv)
        If lStatus < 0 Then
            WriteLog(IIf(Lang = "en", "Error accessing file cabinet ", "Fehler beim Öffnen des Archivs ") & lStatus)
            Return -1
        End If
        lStatus = DWTKSearchDocument(lSessionHandle, sArchiv, 0, 0, sSearch, lResultHandle)
        If lStatus < 0 Then
            WriteLog(IIf(Lang = "en", "Error searching in file cabinet ", "Fehler bei Suche im Archiv ") & lStatus)
            Return -1
        End If
        Return lResultHandle
    End Function
    ''' <summary>
    ''' ANSI entry point of the Win32 INI reader. Its return value is the number of characters
    ''' copied into the buffer, without the terminating null.
    ''' </summary>
    Public Declare Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    ''' <summary>
    ''' Reads all cabinets into a 5000-character buffer and strips the padding nulls. A negative
    ''' status only shows a message and still returns what the buffer holds, while an exception
    ''' returns an empty string.
    ''' </summary>
    Public Function GetArchives(lSessionHandle As Integer) As String
        Dim lStatus As Integer
        Dim sArchive As String = ""
        Try
            sArchive = New String(vbNullChar, 5000)
            lStatus = DWTKGetAllArchives(lSessionHandle, sArchive, 5000)
            If lStatus < 0 Then MsgBox(IIf(Lang = "en", "Error retrieving available file cabinets ", "Fehler beim abfragen der Archive aus DocuWare ") & lStatus)
        Catch ex As Exception
            MsgBox("8 " + ex.Message)
            Return ""
        End Try
        sArchive = Replace(sArchive, vbNullChar, "")
        Return sArchive
    End Function
    ''' <summary>
    ''' Values longer than 255 characters are cut to fit the 256-character buffer. A missing file,
    ''' section or key gives the empty default. Left with the copied length drops the terminator and
    ''' the padding.
    ''' </summary>
    Public Function ReadIni(sIniFile As String, sSection As String, sKey As String) As String
        Try
            Dim sString As String
            Dim iLength As Integer
            sString = New String(vbNullChar, 256)
            iLength = GetPrivateProfileString(sSection, sKey, "", sString, 256, sIniFile)
            Return Left(sString, iLength)
        Catch ex As Exception
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Only the exact string "1" gives True; "0", "true", an empty string and Nothing all give
    ''' False. bTOs maps back to "1" and "0".
    ''' </summary>
    Public Function sTOb(sString As String) As Boolean
        sTOb = False
        If sString = "1" Then sTOb = True
    End Function
    Public Function bTOs(bBoolean As Boolean) As String
        bTOs = "0"
        If bBoolean = True Then bTOs = "1"
    End Function
    ''' <summary>
    ''' Toolkit errors and no-hit notices come through here. The status window is disposed first so
    ''' it does not stay open behind the message, and the box is system-modal.
    ''' </summary>
    Public Sub WriteLog(sLogText As String)
        Try
            fStatus.Dispose()
            MsgBox(sLogText, MsgBoxStyle.SystemModal, "HotConnect")
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Writes SilentMode as a DWORD and a log file path under TEMP into the Toolkit subkey,
    ''' creating that subkey if needed. Failures, such as a missing parent key or no write access to
    ''' the machine hive, are ignored.
    ''' </summary>
    Public Sub SetReg(lValue As Long)
        Dim rKey As RegistryKey
        Try
            rKey = My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\DOCUWARE\DOCUWARE", True).CreateSubKey("Toolkit")
            rKey.SetValue("SilentMode", lValue, RegistryValueKind.DWord)
            rKey.SetValue("LogFile", Environment.GetEnvironmentVariable("TEMP") & "\toolkit.log")
            rKey.Close()

        Catch ex As Exception

        End Try
    End Sub

End Module

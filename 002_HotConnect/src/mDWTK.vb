''' <summary>
''' The archive client's toolkit. Handles and counts are Integer; buffers are ByVal String that the
''' toolkit fills; results come back ByRef. A negative status is an error.
''' </summary>
Module mDWTK
    ''' <summary>
    ''' The session handle comes back ByRef. Every other call takes it as its first argument, and
    ''' DWTKFreeSessionHandle releases it.
    ''' </summary>
    Public Declare Function DWTKGetSessionHandle Lib "dwtk" (ByVal lFlags As Integer, ByRef lSessionHandle As Integer) As Integer
    Public Declare Function DWTKFreeSessionHandle Lib "dwtk" (ByVal lSessionHandle As Integer) As Integer
    ''' <summary>
    ''' Both running checks put their answer in lResult; the return value is only the status.
    ''' </summary>
    Public Declare Function DWTKIsDocuWareRunning Lib "dwtk" (ByVal lSessionHandle As Integer, ByRef lResult As Integer) As Integer
    Public Declare Function DWTKIsDW4Running Lib "dwtk" (ByVal lSessionHandle As Integer, ByRef lResult As Integer) As Integer
    Public Declare Function DWTKStartDocuWareEx Lib "dwtk" (ByVal lSessionHandle As Integer, ByVal sUser As String, ByVal sPassword As String, ByVal lTimeout As Integer, ByVal lMode As Integer) As Integer
    Public Declare Function DWTKEndDocuWare Lib "dwtk" (ByVal lSessionHandle As Integer) As Integer
    Public Declare Function DWTKEndArchiveOperation Lib "dwtk" (ByVal lSessionHandle As Integer) As Integer
    ''' <summary>
    ''' The buffer calls write into the String passed ByVal, so the caller must pass one that is
    ''' already at least lSize characters long.
    ''' </summary>
    Public Declare Function DWTKGetAllArchives Lib "dwtk" (ByVal lSessionHandle As Integer, ByVal sArchives As String, ByVal lSize As Integer) As Integer
    Public Declare Function DWTKGetADFFileFromGUID Lib "dwtk" (ByVal lSessionHandle As Integer, ByVal sGUID As String, ByVal sADFFile As String, ByVal lSize As Integer) As Integer
    Public Declare Function DWTKOpenArchive Lib "dwtk" (ByVal lSessionHandle As Integer, ByVal sArchive As String) As Integer
    ''' <summary>
    ''' The search returns a result handle ByRef. The calls below address a hit by that handle plus
    ''' an index, and DWTKFreeResultListHandle releases it.
    ''' </summary>
    Public Declare Function DWTKSearchDocument Lib "dwtk" (ByVal lSessionHandle As Integer, ByVal sArchive As String, ByVal lFlags As Integer, ByVal lShow As Integer, ByVal sSearch As String, ByRef lResultHandle As Integer) As Integer
    ''' <summary>
    ''' The count is the return value itself, so a negative value here is a status, not a count.
    ''' </summary>
    Public Declare Function DWTKGetResultCount Lib "dwtk" (ByVal lSessionHandle As Integer, ByVal lResultHandle As Integer) As Integer
    Public Declare Function DWTKGetIndexData Lib "dwtk" (ByVal lSessionHandle As Integer, ByVal lResultHandle As Integer, ByVal lIndex As Integer, ByVal sIndexData As String, ByVal lSize As Integer) As Integer
    Public Declare Function DWTKShowResult Lib "dwtk" (ByVal lSessionHandle As Integer, ByVal lResultHandle As Integer, ByVal lIndex As Integer) As Integer
    Public Declare Function DWTKEditResult Lib "dwtk" (ByVal lSessionHandle As Integer, ByVal lResultHandle As Integer, ByVal lIndex As Integer) As Integer
    Public Declare Function DWTKFreeResultListHandle Lib "dwtk" (ByVal lSessionHandle As Integer, ByVal lResultHandle As Integer) As Integer
End Module

' Tracks the state of the file being worked on: its path and name, flags for modified, uploaded,
' downloaded and opened states, and its slot in a recent-file list together with a second "Old"
' slot. Callers change the state either through the plain properties or through the Set methods,
' and SetModifyFlag also enables or disables whatever save menu and toolbar objects it is handed.
' Recent-file numbers use -1 to mean the file did not come from the list. GetCommandLine reads
' none of this state; it splits the process command line into separate arguments.
Option Strict Off
Option Explicit On

Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6.Support

Public Class FileStatus
	
	Private mvarFilePath As String
	Private mvarFileName As String
	Private mvarModified As Boolean
	Private mvarUploadModified As Boolean
	Private mvarBumplessModified As Boolean
	Private mvarAfterdwlModified As Boolean
	Private mvarConfigIsDownloaded As Boolean
	Private mvarFileOpened As Boolean
	Private mvarFileFromUpload As Boolean
	''' <summary>
	''' Position in the recent-file list, or -1 when the file did not come from it; the Old pair
	''' below keeps a second position under the same rule.
	''' </summary>
	Private mvarRecentFileNo As Short
	Private mvarFileFromRecentFileList As Boolean
	Private mvarOldRecentFileNo As Short
	Private mvarOldFileFromRecentFileList As Boolean
	Private mvarFileSaved As Boolean
	
	
	Friend Property OldFileFromRecentFileList() As Boolean
		Get
			OldFileFromRecentFileList = mvarOldFileFromRecentFileList
		End Get
		Set(ByVal Value As Boolean)
			mvarOldFileFromRecentFileList = Value
		End Set
	End Property
	
	Friend Property OldRecentFileNo() As Short
		Get
			OldRecentFileNo = mvarOldRecentFileNo
		End Get
		Set(ByVal Value As Short)
			mvarOldRecentFileNo = Value
		End Set
	End Property
	
	Friend Property FileFromRecentFileList() As Boolean
		Get
			FileFromRecentFileList = mvarFileFromRecentFileList
		End Get
		Set(ByVal Value As Boolean)
			mvarFileFromRecentFileList = Value
		End Set
	End Property
	
	Friend Property RecentFileNo() As Short
		Get
			RecentFileNo = mvarRecentFileNo
		End Get
		Set(ByVal Value As Short)
			mvarRecentFileNo = Value
		End Set
	End Property
	
	Friend Property FileOpened() As Boolean
		Get
			FileOpened = mvarFileOpened
		End Get
		Set(ByVal Value As Boolean)
			mvarFileOpened = Value
		End Set
	End Property
	
	Friend Property FileFromUpload() As Boolean
		Get
			FileFromUpload = mvarFileFromUpload
		End Get
		Set(ByVal Value As Boolean)
			mvarFileFromUpload = Value
		End Set
	End Property
	
	Friend Property ConfigIsDownloaded() As Boolean
		Get
			ConfigIsDownloaded = mvarConfigIsDownloaded
		End Get
		Set(ByVal Value As Boolean)
			mvarConfigIsDownloaded = Value
		End Set
	End Property
	
	Friend Property AfterdwlModified() As Boolean
		Get
			AfterdwlModified = mvarAfterdwlModified
		End Get
		Set(ByVal Value As Boolean)
			mvarAfterdwlModified = Value
		End Set
	End Property
	
	Friend Property Modified() As Boolean
		Get
			Modified = mvarModified
		End Get
		Set(ByVal Value As Boolean)
			mvarModified = Value
		End Set
	End Property
	
	Friend Property UploadModified() As Boolean
		Get
			UploadModified = mvarUploadModified
		End Get
		Set(ByVal Value As Boolean)
			mvarUploadModified = Value
		End Set
	End Property
	
	Friend Property filename() As String
		Get
			filename = mvarFileName
		End Get
		Set(ByVal Value As String)
			mvarFileName = Value
		End Set
	End Property
	
	Friend Property FilePath() As String
		Get
			FilePath = mvarFilePath
		End Get
		Set(ByVal Value As String)
			mvarFilePath = Value
		End Set
	End Property
	
	Friend Property FileSaved() As Boolean
		Get
			FileSaved = mvarFileSaved
		End Get
		Set(ByVal Value As Boolean)
			mvarFileSaved = Value
		End Set
	End Property
	
	
	''' <summary>
	''' Keeps the number only when the flag is True, so the number can never contradict the flag:
	''' (True, 3) stores 3, while (False, 3) stores -1.
	''' </summary>
	Friend Sub SetFileFromRecentFileList(ByVal FileFromRecentFileList As Boolean, Optional ByVal RecentFileNo As Short = 0)
		
		mvarFileFromRecentFileList = FileFromRecentFileList
		If (FileFromRecentFileList) Then
			mvarRecentFileNo = RecentFileNo
		Else
			mvarRecentFileNo = -1
		End If
	End Sub
	
	''' <summary>
	''' Same rule as SetFileFromRecentFileList, applied to the Old pair, which keeps a second
	''' position without disturbing the current one.
	''' </summary>
	Friend Sub SetOldFileFromRecentFileList(ByVal FileFromRecentFileList As Boolean, Optional ByVal RecentFileNo As Short = 0)
		
		mvarOldFileFromRecentFileList = FileFromRecentFileList
		If (FileFromRecentFileList) Then
			mvarOldRecentFileNo = RecentFileNo
		Else
			mvarOldRecentFileNo = -1
		End If
	End Sub
	
	''' <summary>
	''' Under Option Strict Off the Object argument is converted to Boolean at run time, so a value
	''' that cannot convert raises its error here rather than at the caller.
	''' </summary>
	Friend Sub SetUploadModifyFlag(Optional ByVal Modified As Object = True)
		
		mvarUploadModified = Modified
	End Sub
	Friend Sub SetModifyBumplessFlag(Optional ByVal BumplessModified As Object = True, Optional ByRef mnuSave As Object = Nothing, Optional ByRef tbrSave As Object = Nothing)
		
		mvarBumplessModified = BumplessModified
	End Sub
	Friend Sub SetIsDownloadedFlag(Optional ByVal IsDownloaded As Object = True, Optional ByRef mnuSave As Object = Nothing, Optional ByRef tbrSave As Object = Nothing)
		
		mvarConfigIsDownloaded = IsDownloaded
	End Sub
	Friend Sub SetModifyAfterDwlFlag(Optional ByVal AfterdwlModified As Object = True, Optional ByRef mnuSave As Object = Nothing, Optional ByRef tbrSave As Object = Nothing)
		
		mvarAfterdwlModified = AfterdwlModified
	End Sub
	
	''' <summary>
	''' The same Boolean both records the modified state and drives the save controls, so Save is
	''' enabled exactly when there are unsaved changes.
	''' </summary>
	Friend Sub SetModifyFlag(Optional ByVal Modified As Object = True, Optional ByRef mnuSave As Object = Nothing, Optional ByRef tbrSave As Object = Nothing)
		
		mvarModified = Modified
		' Only the save menu and toolbar slots are filled; the close and print slots stay Nothing
		' and are therefore left untouched.
		Sub_mnutbrEnabled(Modified, mnuSave, , , , tbrSave)
		
	End Sub
	
	''' <summary>
	''' Each control is late-bound through Object, so anything with an Enabled property works, and
	''' any argument left as Nothing is skipped.
	''' </summary>
	Private Sub Sub_mnutbrEnabled(ByVal pblnEnabled As Boolean, Optional ByRef mnuSave As Object = Nothing, Optional ByRef mnuClose As Object = Nothing, Optional ByRef pmnuPrint As Object = Nothing, Optional ByRef mnuPrintSetup As Object = Nothing, Optional ByRef tbrSave As Object = Nothing, Optional ByRef tbrClose As Object = Nothing, Optional ByRef tbrPrint As Object = Nothing, Optional ByRef tbrPrintSetup As Object = Nothing)
		'Set menu and toolbar's buttons' "Enabled" properties.
		
		If Not IsNothing(mnuSave) Then mnuSave.Enabled = pblnEnabled
		If Not IsNothing(mnuClose) Then mnuClose.Enabled = pblnEnabled
		If Not IsNothing(pmnuPrint) Then pmnuPrint.Enabled = pblnEnabled
		If Not IsNothing(mnuPrintSetup) Then mnuPrintSetup.Enabled = pblnEnabled
		If Not IsNothing(tbrSave) Then tbrSave.Enabled = pblnEnabled
		If Not IsNothing(tbrClose) Then tbrClose.Enabled = pblnEnabled
		If Not IsNothing(tbrPrint) Then tbrPrint.Enabled = pblnEnabled
		If Not IsNothing(tbrPrintSetup) Then tbrPrintSetup.Enabled = pblnEnabled
		
	End Sub
	
	
	Friend Sub SetFileOpenedFlag(Optional ByVal FileOpened As Object = True, Optional ByRef mnuClose As Object = Nothing, Optional ByRef mnuPrint As Object = Nothing, Optional ByRef mnuPrintSetup As Object = Nothing, Optional ByRef tbrClose As Object = Nothing, Optional ByRef tbrPrint As Object = Nothing, Optional ByRef tbrPrintSetup As Object = Nothing)
		
		mvarFileOpened = FileOpened
		
	End Sub
	
	
	''' <summary>
	''' Returns a 1-based array of the arguments and puts their count in pintMaxArgs; index 0 is
	''' never filled.
	''' </summary>
	Friend Function GetCommandLine(ByRef pintMaxArgs As Short, Optional ByRef pstrErrorPosition As String = "") As Object
		Dim varCommandArgs() As String
		Dim intLoop As Integer
		Dim blnNotFound As Boolean
		Dim intLen As Integer
		Dim strArgBuffer As String
		Dim strCommand As String
		' pstrErrorPosition acts as a breadcrumb: it is rewritten to the incoming prefix plus a
		' step number before each stage, so the caller can tell which step was last reached if an
		' error escapes.
		Dim strErrorPrefix As String = pstrErrorPosition & "-"
		
		pstrErrorPosition = strErrorPrefix & 20
		
		pintMaxArgs = 0
		blnNotFound = False
		
		pstrErrorPosition = strErrorPrefix & 40
		strCommand = Command()
		intLen = Len(strCommand)
		
		pstrErrorPosition = strErrorPrefix & 60
		' A run of non-blank characters forms one argument. For "a  b\tcd", the first "a" opens
		' argument 1, the spaces close it, "b" opens argument 2, the tab closes it, and "cd"
		' becomes argument 3. Quotes get no special handling.
		For intLoop = 1 To intLen
			strArgBuffer = Mid(strCommand, intLoop, 1)
			If (strArgBuffer <> " ") And (strArgBuffer <> vbTab) Then
				'strArg is not TAB or BLANK
				pstrErrorPosition = strErrorPrefix & 620
				' blnNotFound is True while inside an argument, so only the first character after
				' a blank or tab starts a new array slot.
				If blnNotFound = False Then
					pstrErrorPosition = strErrorPrefix & 6220
					pintMaxArgs = pintMaxArgs + 1
					ReDim Preserve varCommandArgs(pintMaxArgs)
					blnNotFound = True
				End If
				pstrErrorPosition = strErrorPrefix & 6240
				' A new slot starts as Nothing, which VB concatenation treats as an empty string,
				' so the first character needs no special case.
				varCommandArgs(pintMaxArgs) = varCommandArgs(pintMaxArgs) & strArgBuffer
			Else
				'strArg is TAB or BLANK
				pstrErrorPosition = strErrorPrefix & 640
				blnNotFound = False
			End If
		Next intLoop
		
		pstrErrorPosition = strErrorPrefix & 80
		' The caller gets a copy of the local array, typed as Object.
		GetCommandLine = VB6.CopyArray(varCommandArgs)
		
	End Function
	
	
	''' <summary>
	''' Sets both recent-file positions to the -1 "not from list" marker that the Set methods also
	''' use.
	''' </summary>
	Private Sub Class_Initialize_Renamed()
		
		mvarRecentFileNo = -1
		mvarOldRecentFileNo = -1
		
	End Sub
	
End Class

Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic
Imports System.Management
Imports System.IO

Module RALBEVOAuth
    ''' <summary>
    ''' SearchTreeForFile searches a directory tree for a file name and writes the full path into
    ''' the caller's buffer; it returns nonzero when a match is found, and LocateFile relies on
    ''' that.
    ''' </summary>
    Declare Function SearchTreeForFile Lib "ImageHlp.dll" (ByVal lpRoot As String, ByVal lpInPath As String, ByVal lpOutPath As String) As Long

    ''' <summary>
    ''' Holds the trimmed length of the current record's Name while RALBEVOAuthorizationCheck adds
    ''' up its running checksum.
    ''' </summary>
    Dim LengthText As Integer
    Dim LocEqualSign As Integer
    ' Calculates authorization code and decides whether to authorize
    ' screen actions.
    Public Sub RALBEVOAuthorizationCheck()
        Dim Total As Integer
        Dim n As Integer
        Dim TrialExpirationDate As Date
        Dim TextLine As String
        Dim CurrentRecord As Record
        Dim RecordCounter As Integer
        Dim Issues As Integer
        Dim LicFileCode As Integer

        Dim PermitLock As New Object

        ' The flag starts False, so an early exit because the file is missing leaves the program
        ' unauthorized. It is set True only once the file is open, and any failed check below
        ' clears it again.
        AuthorizationFlag = False
        ' A backslash is inserted only when VIPDir does not already end with one, so the path
        ' never gets a doubled separator.
        n = Len(VIPDir)
        TextLine = Right(VIPDir, 1)
        If TextLine = "\" Then
            FullLicenseFileName = VIPDir & LicenseFileName
        Else
            FullLicenseFileName = VIPDir & "\" & LicenseFileName
        End If
        ' Dir returns an empty string when nothing matches. In that case AuthorizationFileFound is
        ' cleared; it is never set True here.
        TextLine = Dir(FullLicenseFileName, FileAttribute.Directory)
        If TextLine = "" Then
            AuthorizationFileFound = False
            Exit Sub
        End If
        ' The file is opened in random-access mode as file number 1, with the record length taken
        ' from Record. Both ReadRecord overloads read from that fixed file number.
        FileOpen(1, FullLicenseFileName, OpenMode.Random, , , Len(CurrentRecord))
        AuthorizationFlag = True
        ' Loop to read lines from Authorization file
        Total = 0
        I = 0
        For I = 0 To 15
            ' Build record
            CurrentRecord = ReadRecord()
            ProductText(I) = CurrentRecord.Name
            RecordCounter = 19 + (2 * I)
            If I = 4 Or I = 5 Or I > 6 Then
                RecordCounter = CurrentRecord.N
            End If
            ' On the first mismatch the file is closed and the sub exits with the flag False.
            ' ProductText stays filled up to the failing index.
            If CurrentRecord.ID <> (21 + I) Or CurrentRecord.N <> RecordCounter Or Math.Round(CurrentRecord.D1) <> Math.Round(2010.3456 + (10 * I)) Then
                AuthorizationFlag = False
                FileClose(1)
                Exit Sub
            End If
            ' The checksum adds ID, N, a bucket value for N and the trimmed Name length. For
            ' example, ID 21, N 19 and Name "ABC" add 21+19+7+3 = 50. An N outside 0–2000 matches
            ' no Case, so Issues keeps its previous value.
            Total = Total + CurrentRecord.ID
            LicFileCode = CurrentRecord.N
            Select Case LicFileCode
                Case 0 To 5 : Issues = 3
                Case 6 To 30 : Issues = 7
                Case 31 To 75 : Issues = 11
                Case 76 To 125 : Issues = 17
                Case 126 To 2000 : Issues = 0
            End Select
            Total = Total + CurrentRecord.N + Issues
            LengthText = Len(Trim(CurrentRecord.Name))
            Total = Total + LengthText
        Next I
        ' FileGet record numbers are 1-based, so record 17 is the one right after the 16 read in
        ' order. A wrong total here clears the flag without exiting, and the date checks still
        ' run.
        CurrentRecord = ReadRecord(17)
        If CurrentRecord.N <> Total Then
            AuthorizationFlag = False
        End If
        TrialExpirationDate = Today
        ' Val turns ProductText(4) into a year and ProductText(5) into a month. Authorization
        ' fails if the current year is later, or if it is the same year and a later month. For
        ' example, with month text "6", month 7 of that year fails and month 6 passes. Non-numeric
        ' text gives 0, so any current year fails.
        If TrialExpirationDate.Year > Val(ProductText(4)) Then
            AuthorizationFlag = False
        End If
        TrialExpirationDate = Today
        If TrialExpirationDate.Year = Val(ProductText(4)) _
        And Today.Month > Val(ProductText(5)) Then
            AuthorizationFlag = False
        End If
        FileClose(1)
        ' The hardware comparison runs only for this exact license-type text in ProductText(3).
        If AuthorizationFlag And Trim(ProductText(3)) = "Single PC License" Then
            CheckEnvioVariables()
        End If
    End Sub

    ' Returns next record from the license file
    Public Function ReadRecord() As Record
        Dim RecordBuffer As New Record
        ' Each FileGet without a record number reads the next record after the previous read on
        ' file 1.
        FileGet(1, RecordBuffer)
        ReadRecord = RecordBuffer
    End Function

    ' Reads specified record from the license file
    Public Function ReadRecord(ByVal recordNo As Integer) As Record
        Dim ReadRecordNo As New Record

        ' Reads by 1-based record number and leaves the file position after that record.
        FileGet(1, ReadRecordNo, CLng(recordNo))
        ReadRecord = ReadRecordNo
    End Function

    Public Function LocateFile(ByVal strFilename As String, ByVal strRootPath As String) _
    As String
        ' Search for a file.
        Dim strPathName As String
        Dim lFind As Long
        Dim strName As String

        ' Fills a 260-character buffer with nulls so the API has room to write a path. The result
        ' is cut at the first null, and an empty string is returned when nothing is found.
        strPathName = New String(Chr(0), 260)
        strName = ""
        lFind = SearchTreeForFile(strRootPath, strFilename, strPathName)

        ' Did we find it?
        If lFind <> 0 Then
            ' Yup, get the path.
            If InStr(strPathName, Chr(0)) > 0 Then
                strName = Left(strPathName, InStr(strPathName, Chr(0)) - 1)
            End If
        End If

        ' Return the path.
        LocateFile = strName
    End Function
    ' Executes if Authorization code is OK & License type = "Single PC License"
    ' Checks encoded environmental variables
    Public Sub CheckEnvioVariables()
        ' Repeats the caller's condition so the sub can also be called on its own.
        If Not AuthorizationFlag Then Return
        ' ProductText(13) must equal the first processor's ProcessorId and ProductText(14) the C:
        ' volume serial, both after trimming.
        If Trim(ProductText(13)) <> GetCPUId() Then
            AuthorizationFlag = False
            Exit Sub
        End If
        If Trim(ProductText(14)) <> GetHDSerial() Then
            AuthorizationFlag = False
            Exit Sub
        End If
    End Sub

    Sub SearchCopyAuthorizationFileOnCurrentDrive()
        Dim CurrentDriveName As String
        Dim NextDriveLetter As Object

        Dim ObjFs As Object = CreateObject("Scripting.FileSystemObject")
        Dim ColDrives As Object = ObjFs.Drives
        AuthorizationFileFound = False
        CurrentDriveName = CurrentDrive()
        ' CurrentDrive supplies the root that is searched. A found file overwrites the copy under
        ' VIPDir.
        Dim FileLocationLic As String = LocateFile(LicenseFileName, CurrentDriveName)
        If FileLocationLic <> "" Then
            Dim TargetFileLic As String = VIPDir & "\" & LicenseFileName
            FileCopy(FileLocationLic, TargetFileLic)
            AuthorizationFileFound = True
        End If
    End Sub

    Sub SearchCopyAuthorizationFileOnHardDisk()
        Dim CurrentDriveName As String
        Dim FileLocationLic As String
        Dim NextDriveLetter As Object

        Dim ObjFs As Object = CreateObject("Scripting.FileSystemObject")
        Dim ColDrives As Object = ObjFs.Drives
        AuthorizationFileFound = False
        CurrentDriveName = CurrentDrive()
        ' DriveType 2 is a fixed disk in FileSystemObject, and the current drive is skipped
        ' because the other sub covers it. Until a search runs, FileLocationLic is Nothing, which
        ' VB treats as equal to "", so no copy is made. The first drive with a hit is copied, and
        ' the loop stops.
        For Each OneDrive As Object In ColDrives
            NextDriveLetter = OneDrive.DriveLetter & ":"
            If OneDrive.DriveType = 2 And NextDriveLetter <> CurrentDriveName Then
                FileLocationLic = LocateFile(LicenseFileName, CStr(NextDriveLetter))
            End If
            If FileLocationLic <> "" Then
                Dim TargetFileLic As String = VIPDir & "\" & LicenseFileName
                FileCopy(FileLocationLic, TargetFileLic)
                AuthorizationFileFound = True
                Exit For
            End If
        Next OneDrive
    End Sub

    Sub SearchCopyAuthorizationFileOnCD()
        Dim FileLocationLic As String
        Dim NextDriveLetter As Object

        Dim ObjFs As Object = CreateObject("Scripting.FileSystemObject")
        Dim ColDrives As Object = ObjFs.Drives
        AuthorizationFileFound = False
        MsgBox("Please insert the VIP-RALBEVO CD in the CD ROM drive then click OK")
        For Each OneDrive As Object In ColDrives
            NextDriveLetter = OneDrive.DriveLetter & ":"
            ' DriveType 4 is a CD-ROM drive. The scan starts only after the user dismisses the
            ' prompt.
            If OneDrive.DriveType = 4 Then
                FileLocationLic = LocateFile(LicenseFileName, CStr(NextDriveLetter))
            End If
            ' If found the file, copy it on the hard disk with desired file name
            If FileLocationLic <> "" Then
                Dim TargetFileLic As String = VIPDir & "\" & LicenseFileName
                ' FileClose with no arguments closes every open file, including file 1, before the
                ' copy overwrites the target.
                FileClose()
                FileCopy(FileLocationLic, TargetFileLic)
                AuthorizationFileFound = True
                Exit For
            End If
        Next OneDrive
    End Sub

    Public Function GetHDSerial() As String
        ' Always reads the serial of volume C: through WMI, wherever VIPDir is.
        Dim myVolume As New ManagementObject("Win32_LogicalDisk.DeviceID=""C:""")
        Dim myProperty As PropertyData = myVolume.Properties("VolumeSerialNumber")
        GetHDSerial = myProperty.Value.ToString
    End Function

    Public Function GetCPUId() As String
        Dim retVal As String = String.Empty
        Dim classOne As New ManagementClass("Win32_Processor")
        Dim objectsCol As ManagementObjectCollection = classOne.GetInstances
        Dim MacSecurID As String = String.Empty
        For Each mgObj As ManagementObject In objectsCol
            ' Only the first processor instance's ID is kept. The result is empty if WMI returns
            ' no processors.
            If retVal = String.Empty Then
                retVal = mgObj.Properties("ProcessorId").Value.ToString
            End If
        Next
        Return retVal
    End Function

    Function GetMAC() As String
        Dim oMOS As New ManagementObjectSearcher("Select * From Win32_NetworkAdapter")
        Dim strMac As String = String.Empty
        Dim oMO As ManagementObject
        Dim oMOC As ManagementObjectCollection = oMOS.Get()

        For Each oMO In oMOC
            ' An adapter with no MAC address leaves strMac still comparing equal to empty, so the
            ' next adapter is tried. Colons are then stripped from the result.
            If strMac = String.Empty Then
                strMac = CStr(oMO("MACAddress"))
            End If
            'to release the resources held by the Management-object
            oMO.Dispose()
        Next
        strMac = strMac.Replace(":", "")
        Return strMac
    End Function
End Module

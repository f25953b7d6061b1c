Option Compare Text
Option Explicit On
Option Strict On
Imports Microsoft.VisualBasic
Imports System
Imports System.IO
Imports System.Net
Imports System.Windows.Forms
Imports Rennozo.Common.File.File
Imports Rennozo.Common.Registry.Registry

Friend Class Security

#Region "Private Enumerations"
    Private Enum HashPart
        Promo
        ExpiryDate
        SerialNumber
        LicenseString
    End Enum
#End Region

#Region "Friend Enumerations"
    Friend Enum LicenseType
        Trial
        FullLicense
    End Enum

    Friend Enum TrialStatus
        NoTrialInfo
        FileMissingEvaluation
        RegistryMissing
        FileInvalid
        RegistryInvalid
        FileAndRegistryValuesDifferent
        ValidTrial
        ExpiredTrial
        FullyLicensed
    End Enum

    Friend Enum TrialMessage
        TrialDaysLeft
        FullyLicensed
        TrialHasExpired
        TrialFileOrRegistryTamperedWith
        WelcomeToTrial
    End Enum
#End Region

#Region "Constants"
    Private Const SECURITY_REGISTRY_KEY As String = "SOFTWARE\\Rennozo"
    Private Const SECURITY_REGISTRY_VALUENAME As String = "rennozo__<application>"
    Private Const APP_PLACEHOLDER As String = "<application>"
    Private Const SECURITY_VALUE As String = "promo#ddmmyyyy#sn#ls"
    Private Const PROMO_DAYS As Integer = 30
    Private Shared SECURITY_FILENAME As String = Environment.SystemDirectory & "\@__@amp<application>.sys"
#End Region

#Region "Friend Shared Functions"
    Friend Shared Function GetTrialStatus(ByVal app As String) As TrialStatus
        Dim securityFileExists As Boolean
        Dim securityRegistryExists As Boolean
        Dim registryMissing As Boolean = False
        Dim securityValue As String
        Dim fileInfo() As String

        'See if the security file and the security registry exist
        securityFileExists = DoesSecurityFileExist(app)
        securityRegistryExists = DoesSecurityRegistryExist(app)

        'If the file and registry are both missing either
        '(a) the promotion lapsed and both items were deleted, or
        '(b) the item was tampered with and both items were deleted
        'therefore cannot use this piece of software
        If securityFileExists = False And securityRegistryExists = False Then Return TrialStatus.NoTrialInfo

        'If the file exists, and the registry is missing, the registry has been tampered with
        If securityFileExists = True And securityRegistryExists = False Then Return TrialStatus.RegistryMissing

        'If the file is missing and the registry exists, flag it so the file is not compared.
        If securityFileExists = False And securityRegistryExists = True Then registryMissing = True

        Dim fileValue As String
        Dim registryValue As String = GetSecurityRegistry(app)

        'If the registry is not missing we can compare the value of the registry and file
        If registryMissing = False Then
            'If the registry has been tampered with the registry information will be different from the file information.
            fileValue = GetSecurityFile(app)
            If fileValue <> registryValue Then Return TrialStatus.FileAndRegistryValuesDifferent
        End If

        securityValue = registryValue

        'Note : by this stage we have checked the following:
        '   1). Both registry and file exist
        '   2). If both exist, we have checked that both values are the same.

        'First of all we need to know if this is a trial version or a full version
        'Sort the file info - split it into pieces

        fileInfo = securityValue.Split("#"c)
        Dim expiryDateString As String
        Dim licenseString As String
        Dim fullLicenseValid As Boolean
        Dim daysLeft As Long

        Select Case fileInfo(0)
            Case "promo"
                If registryMissing = True Then Return TrialStatus.FileMissingEvaluation
                Dim serialNum As String = GetSerialNumber(app)
                If Security.CheckSerialNumberIsValid(serialNum) = False Then Return TrialStatus.RegistryInvalid
                daysLeft = GetPromoDaysLeft(app)
                If daysLeft >= 0 Then Return TrialStatus.ValidTrial Else Return TrialStatus.ExpiredTrial
            Case "full"
                expiryDateString = fileInfo(2)
                licenseString = fileInfo(3)
                fullLicenseValid = Security.IsLicenseValid(expiryDateString, licenseString)
                If fullLicenseValid = True Then Return TrialStatus.FullyLicensed Else Return TrialStatus.FileInvalid
            Case Else
                Return TrialStatus.FileInvalid
        End Select

    End Function

    Friend Shared Function CheckSerialNumberIsValid(ByVal serialNumber As String) As Boolean

        Dim streamWriter As StreamWriter
        Dim tempLogFileName As String
        Dim machineNamePart As String
        Dim machineName As String

        tempLogFileName = Application.StartupPath & "\log.txt"

        streamWriter = New StreamWriter(tempLogFileName, True)

        'Check 1 - Length of serial number must be 20.
        If serialNumber.Length <> 20 Then
            streamWriter.WriteLine("serial number length invalid - length is: " & serialNumber.Length.ToString)
            streamWriter.Flush()
            streamWriter.Close()
            Return False
        End If

        'Check 2 - First four digits correspond to the machine name.
        machineName = Dns.GetHostName
        machineName = machineName.PadRight(4, "Z"c)
        machineName = machineName.Substring(0, 4)

        machineNamePart = serialNumber.Substring(0, 4).ToLower
        If machineNamePart <> machineName.ToLower Then
            streamWriter.WriteLine("compared : " & machineNamePart & " against " & machineName.ToLower)
            streamWriter.Flush()
            streamWriter.Close()
            Return False

        End If

        streamWriter.Close()

        Return True
    End Function

    Friend Shared Function GetPromoDaysLeft(ByVal app As String) As Long
        Dim daysLeft As Long
        Dim expDate As DateTime
        Dim fileInfo() As String
        Dim expDateStr As String = GetSecurityRegistry(app)
        Dim expDateDateTime As DateTime
        Dim dd As Integer, mm As Integer, yyyy As Integer
        Dim reg As String
        If expDateStr Is Nothing Then expDateStr = GetSecurityFile(app)
        If expDateStr Is Nothing Then Return 0
        'Alter the date value
        fileInfo = expDateStr.Split("#"c)
        Try
            reg = fileInfo(1)

            'Parse out the date information
            Dim regDateString As String = reg.Substring(0, 2) & "/" & reg.Substring(2, 2) & "/" & reg.Substring(4, 4)

            dd = Int32.Parse(regDateString.Substring(0, 2))
            mm = Int32.Parse(regDateString.Substring(3, 2))
            yyyy = Int32.Parse(regDateString.Substring(6, 4))

            expDateDateTime = New DateTime(yyyy, mm, dd)

            expDate = expDateDateTime

        Catch ex As Exception
            Return -1
        End Try

        Dim compareResult As Integer

        compareResult = DateTime.Compare(expDate, Today)

        If compareResult < 0 Then
            Return -1
        Else
            daysLeft = DateDiff(DateInterval.Day, Today, expDate)
            Return daysLeft
        End If

    End Function

    Friend Shared Function GetSerialNumber(ByVal app As String) As String

        Dim reg As String
        Dim securityInfo() As String
        Dim serialNumber As String
        Dim fileSerialNumber As String

        Dim securityFIleInfo() As String

        'Get the info from the registry
        reg = GetSecurityRegistry(app)

        If Not reg Is Nothing Then

            'Sort the file info - split it into pieces
            securityInfo = reg.Split("#"c)
            serialNumber = String.Empty
            Try
                serialNumber = securityInfo(2)
            Catch ex As Exception
                Return ""
            End Try
            Return serialNumber
        End If

        reg = GetSecurityFile(app)
        If Not reg Is Nothing Then
            'Sort the file info - split it into pieces
            securityFIleInfo = reg.Split("#"c)
            fileSerialNumber = String.Empty
            Try
                fileSerialNumber = securityFIleInfo(2)
            Catch ex As Exception
                Return ""
            End Try

            Return fileSerialNumber
        End If

        Return ""

    End Function
#End Region

#Region "Private Shared Functions"

    '*********************************
    'Check If the Security File Exists
    'Return Codes : True for exists, False for does not exist
    '*********************************
    Private Shared Function DoesSecurityFileExist(ByVal app As String) As Boolean

        Try
            Dim filename As String
            'Replace the appName placeholder with the application name
            filename = SECURITY_FILENAME.Replace(APP_PLACEHOLDER, app).ToLower

            If File.Exists(filename) Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function

    '*************************************
    'Check If the Security Registry Exists
    'Return Codes: True for exists, False for does not exist
    '*************************************
    Private Shared Function DoesSecurityRegistryExist(ByVal app As String) As Boolean
        Try
            Dim subkey As String
            Dim registryValue As Boolean

            'Replace the appName placeholder with the application name in the security registry key value.
            subkey = SECURITY_REGISTRY_VALUENAME.Replace(APP_PLACEHOLDER, app)
            registryValue = Rennozo.Common.Registry.Registry.DoesRegistryValueExist(SECURITY_REGISTRY_KEY, subkey)

            Return registryValue

        Catch ex As Exception
            Return False
        End Try
    End Function

    '************************
    'Gets information from the Security File
    'Returns a String
    '************************
    Private Shared Function GetSecurityFile(ByVal app As String) As String
        Dim strmReader As StreamReader
        Dim filename As String
        Dim fileContents As String

        'Replace the appName placeholder with the application name
        filename = SECURITY_FILENAME.Replace(APP_PLACEHOLDER, app).ToLower

        Try
            strmReader = New StreamReader(filename)
        Catch ex As Exception
            Return ""
        End Try
        fileContents = strmReader.ReadLine
        strmReader.Close()

        'Deal with the scrambling
        fileContents = UnScramble(fileContents)

        Return fileContents

    End Function

    '******************************
    'Gets information from the Registry
    'Returns a String
    '******************************
    Private Shared Function GetSecurityRegistry(ByVal app As String) As String
        Dim regValue As String
        'Replace the appName placeholder with the application name in the Registry ValueName
        regValue = SECURITY_REGISTRY_VALUENAME.Replace(APP_PLACEHOLDER, app)

        Return UnScramble(Rennozo.Common.Registry.Registry.ReadFromRegistry(SECURITY_REGISTRY_KEY, regValue, True))

    End Function

#End Region

#Region "Friend Security Write Subs"

    '******************************
    'Write New Security Entries
    '******************************
    Friend Shared Sub WriteNewSecurityEntries(ByVal app As String)

        Dim ddMMyyyy As String
        Dim PromoWords As String
        Dim serialNum As String
        Dim registryEntry As String
        Dim filename As String
        Dim dt As DateTime

        dt = DateAdd(DateInterval.Day, PROMO_DAYS, DateTime.Now)

        ddMMyyyy = dt.ToString("ddMMyyyy")
        PromoWords = SECURITY_VALUE.Replace("ddmmyyyy", ddMMyyyy)
        registryEntry = SECURITY_REGISTRY_VALUENAME.Replace(APP_PLACEHOLDER, app)

        serialNum = GenerateSerialNumber(app)

        PromoWords = PromoWords.Replace("sn", serialNum)

        PromoWords = Scramble(PromoWords)

        Rennozo.Common.Registry.Registry.WriteToRegistry(SECURITY_REGISTRY_KEY, registryEntry, PromoWords, True)

        filename = SECURITY_FILENAME.Replace(APP_PLACEHOLDER, app).ToLower


        WriteToFile(filename, PromoWords)

    End Sub

#End Region

#Region "Friend Shared License Subs and Functions"
    Friend Shared Sub AddLicenseString(ByVal app As String, ByVal licenseString As String)

        Dim secInfo As String
        Dim fileName As String
        Dim registryEntry As String

        'Get the existing info held in the file or registry
        secInfo = GetSecurityRegistry(app)
        If secInfo Is Nothing Then secInfo = GetSecurityFile(app)

        'Promo#21042009#SerialNumber
        'Modify the entry

        secInfo = secInfo.ToUpper
        secInfo = secInfo.Replace("PROMO#", "FULL#")
        secInfo = secInfo.Replace("#LS", "#" & licenseString)

        'NOTE : Full#21042009#SerialNumber#LicenseString

        secInfo = Scramble(secInfo)

        'Write To File
        fileName = SECURITY_FILENAME.Replace(APP_PLACEHOLDER, app).ToLower
        WriteToFile(fileName, secInfo)

        'Write To Registry
        registryEntry = SECURITY_REGISTRY_VALUENAME.Replace(APP_PLACEHOLDER, app)
        Rennozo.Common.Registry.Registry.WriteToRegistry(SECURITY_REGISTRY_KEY, registryEntry, secInfo, True)
    End Sub

    Friend Shared Function GenerateSerialNumber(ByVal app As String) As String

        Dim machName As String
        Dim serialNumber As String
        Dim datePart As String

        If app.Length <> 4 Then
            Return Nothing
        End If

        machName = Dns.GetHostName
        machName = machName.PadRight(4, "Z"c)

        serialNumber = machName.Substring(0, 4).ToUpper & app.ToUpper

        datePart = Now.ToString("ddMMyyHHmmss")

        serialNumber = serialNumber & datePart

        Return serialNumber

    End Function
#End Region

#Region "Friend Scramble Utility Functions"
#Region "20 Scramble Functions"
    '***************************
    'Scramble The Security String
    '***************************
    Friend Shared Function Scramble20(ByVal s As String) As String
        Dim result As String
        Dim sOut As String
        Dim c As Char
        Dim enumerator As CharEnumerator

        'Scramble the string
        enumerator = s.GetEnumerator()
        While enumerator.MoveNext()
            c = enumerator.Current
            c = IncrementChar(c)
            c = IncrementChar(c)
            c = IncrementChar(c)
            c = IncrementChar(c)
            c = IncrementChar(c)
            sOut = sOut & Char.ToUpper(c)
        End While
        If Len(sOut) <> 20 Then
            MsgBox("Security - Error 1002")
            Return ""
        End If

        result = sOut.Substring(8, 4) & sOut.Substring(4, 4) & sOut.Substring(16, 4) & _
        sOut.Substring(0, 4) & sOut.Substring(12, 4)

        Return result
    End Function


#End Region
    Friend Shared Function Scramble(ByVal s As String) As String

        Dim sOut As String
        Dim c As Char
        Dim enumerator As CharEnumerator

        'Scramble the string
        enumerator = s.GetEnumerator()
        While enumerator.MoveNext()
            c = enumerator.Current
            c = IncrementChar(c)
            c = IncrementChar(c)
            c = IncrementChar(c)
            sOut = sOut & Char.ToUpper(c)
        End While

        Return sOut
    End Function
    '*****************************
    'Increment An ASCII Character
    '*****************************
    Private Shared Function IncrementChar(ByVal c As Char) As Char
        Dim i As Integer = 0

        c = Char.ToUpper(c)
        If Char.IsDigit(c) Then
            i = Asc(c)
            If i < 57 Then 'Less than 9
                i = i + 1
            Else
                i = 48 '0
            End If
            c = Convert.ToChar(i)
        ElseIf Char.IsLetter(c) Then
            i = Asc(c)
            If i < 90 Then 'Less than Z
                i = i + 1
            Else
                i = 65 'A
            End If
            c = Convert.ToChar(i)
        End If

        Return c

    End Function

    '*****************************
    'Decrement An ASCII Character
    '*****************************
    Private Shared Function DecrementChar(ByVal c As Char) As Char
        Dim i As Integer = 0

        c = Char.ToUpper(c)
        If Char.IsDigit(c) Then
            i = Asc(c)
            If i > 48 Then '0
                i = i - 1
            Else
                i = 57 '9
            End If
            c = Convert.ToChar(i)
        ElseIf Char.IsLetter(c) Then
            i = Asc(c)
            If i > 65 Then 'A
                i = i - 1
            Else
                i = 90 'Z
            End If
            c = Convert.ToChar(i)
        End If

        Return c

    End Function
#Region "20 UnScramble Functions"


    Friend Shared Function UnScramble20(ByVal s As String) As String
        Dim result As String
        Dim sOut As String
        Dim c As Char
        Dim enumerator As CharEnumerator

        'UnScramble the string
        enumerator = s.GetEnumerator()
        While enumerator.MoveNext()
            c = enumerator.Current
            c = DecrementChar(c)
            c = DecrementChar(c)
            c = DecrementChar(c)
            c = DecrementChar(c)
            c = DecrementChar(c)
            sOut = sOut & Char.ToUpper(c)
        End While

        result = sOut.Substring(12, 4) & sOut.Substring(4, 4) & sOut.Substring(0, 4) & _
        sOut.Substring(16, 4) & sOut.Substring(8, 4)

        Return result
    End Function
#End Region
    '*****************************
    'Uncrambles an already scrambled string
    Friend Shared Function UnScramble(ByVal s As String) As String
        Dim sOut As String
        Dim c As Char
        Dim enumerator As CharEnumerator

        'UnScramble the string
        enumerator = s.GetEnumerator()
        While enumerator.MoveNext()
            c = enumerator.Current
            c = DecrementChar(c)
            c = DecrementChar(c)
            c = DecrementChar(c)
            sOut = sOut & Char.ToUpper(c)
        End While

        Return sOut
    End Function

#End Region


    Friend Shared Function GenerateLicenseKey(ByVal serialNumber As String) As String

        Dim serialNumberPart As String
        Dim licenseString As String

        'First of all increment the first four characters

        serialNumberPart = IncrementChar(serialNumber.Substring(3, 1).Chars(0)) & _
         IncrementChar(serialNumber.Substring(2, 1).Chars(0)) & _
         IncrementChar(serialNumber.Substring(1, 1).Chars(0)) & _
         IncrementChar(serialNumber.Substring(0, 1).Chars(0))

        'Now the first four characters are switched. Swap charing charcaters 4 to 7 so as to
        'fall into a pattern.

        licenseString = serialNumberPart & serialNumber.Substring(7, 1) & _
        serialNumber.Substring(6, 1) & serialNumber.Substring(5, 1) & _
        serialNumber.Substring(4, 1)

        Dim dd As Integer
        Dim mm As Integer
        Dim yy As Integer
        Dim hr As Integer
        Dim mn As Integer
        Dim ss As Integer

        dd = Int32.Parse(serialNumber.Substring(8, 2))
        dd = 31 - dd
        licenseString = licenseString & dd.ToString("00")

        mm = Int32.Parse(serialNumber.Substring(10, 2))
        mm = 12 - mm
        licenseString = licenseString & mm.ToString("00")

        yy = Int32.Parse(serialNumber.Substring(12, 2))
        yy = 99 - yy
        licenseString = licenseString & yy.ToString("00")

        hr = Int32.Parse(serialNumber.Substring(14, 2))
        hr = 24 - hr
        licenseString = licenseString & hr.ToString("00")

        mn = Int32.Parse(serialNumber.Substring(16, 2))
        mn = 60 - mn
        licenseString = licenseString & mn.ToString("00")

        ss = Int32.Parse(serialNumber.Substring(18, 2))
        ss = 60 - ss
        licenseString = licenseString & ss.ToString("00")

        Return licenseString

    End Function

    Friend Shared Function IsLicenseValid(ByVal serialNumber As String, ByVal licenseKey As String) As Boolean

        Dim serialNumberPart As String
        Dim machName As String
        Dim licenseKeyMonth As Integer
        Dim serialNumberMonth As Integer
        Dim licenseKeyDay As Integer
        Dim serialNumberDay As Integer
        Dim licenseKeyHour As Integer
        Dim serialNumberHour As Integer
        Dim licenseKeyMinute As Integer
        Dim serialNumberMinutes As Integer
        Dim licenseKeySeconds As Integer
        Dim serialNumberSeconds As Integer
        Dim licenseKeyYear As Integer
        Dim serialNumberYear As Integer

        'Does the license key begin with the serial number except added
        serialNumberPart = Security.IncrementChar(serialNumber.Substring(3, 1).Chars(0)) & _
        Security.IncrementChar(serialNumber.Substring(2, 1).Chars(0)) & _
        Security.IncrementChar(serialNumber.Substring(1, 1).Chars(0)) & _
        Security.IncrementChar(serialNumber.Substring(0, 1).Chars(0))

        If serialNumberPart.Substring(0, 4).ToLower <> licenseKey.Substring(0, 4).ToLower Then
            Return False
        End If

        'Does the serial number refer to the PC
        machName = Dns.GetHostName
        machName = machName.PadRight(4, "Z"c)
        machName = machName.Substring(0, 4)

        'If the machine name is not the first four characters of the serial number
        If serialNumber.Substring(0, 4).ToLower <> machName.ToLower Then
            Return False
        End If

        'Characters 4 to 7 of the serial number are simply moved forward in the
        'license key in reverse order

        If serialNumber.Substring(4, 1).ToLower <> licenseKey.Substring(7, 1).ToLower Then
            Return False
        End If
        If serialNumber.Substring(5, 1).ToLower <> licenseKey.Substring(6, 1).ToLower Then
            Return False
        End If
        If serialNumber.Substring(6, 1).ToLower <> licenseKey.Substring(5, 1).ToLower Then
            Return False
        End If

        If serialNumber.Substring(7, 1).ToLower <> licenseKey.Substring(4, 1).ToLower Then
            Return False
        End If

        'Check if the day is valid

        'Should equal
        '31

        serialNumberDay = Int32.Parse(serialNumber.Substring(8, 2))
        licenseKeyDay = Int32.Parse(licenseKey.Substring(8, 2))

        If serialNumberDay + licenseKeyDay <> 31 Then Return False

        '12

        serialNumberMonth = Int32.Parse(serialNumber.Substring(10, 2))
        licenseKeyMonth = Int32.Parse(licenseKey.Substring(10, 2))

        If serialNumberMonth + licenseKeyMonth <> 12 Then Return False

        '99

        serialNumberYear = Int32.Parse(serialNumber.Substring(12, 2))
        licenseKeyYear = Int32.Parse(licenseKey.Substring(12, 2))

        If serialNumberYear + licenseKeyYear <> 99 Then Return False

        '24

        serialNumberHour = Int32.Parse(serialNumber.Substring(14, 2))
        licenseKeyHour = Int32.Parse(licenseKey.Substring(14, 2))
        If serialNumberHour + licenseKeyHour <> 24 Then Return False

        '60

        serialNumberMinutes = Int32.Parse(serialNumber.Substring(16, 2))
        licenseKeyMinute = Int32.Parse(licenseKey.Substring(16, 2))
        If serialNumberMinutes + licenseKeyMinute <> 60 Then Return False


        '60


        serialNumberSeconds = Int32.Parse(serialNumber.Substring(18, 2))
        licenseKeySeconds = Int32.Parse(licenseKey.Substring(18, 2))

        If serialNumberSeconds + licenseKeySeconds <> 60 Then Return False

        Return True

    End Function

End Class

Imports Microsoft.Win32
Imports System.Text

''' <summary>
''' Decides at start-up whether the product runs as registered, as a trial or not at all. It
''' cross-checks the values under
''' HKEY_LOCAL_MACHINE\SOFTWARE\&lt;CompanyName&gt;\&lt;ProjectTitle&gt;, the DXXX and Info values
''' under HKEY_CLASSES_ROOT\&lt;ClassRoot&gt;, and a stream file at the root of the drive that holds
''' Application.UserAppDataPath. CheckUserInfo drives the whole sequence. Most helpers swallow their
''' own exceptions and fall back to False or an empty string, so a missing key or a short file
''' usually shows up as a failed check rather than as an error.
''' </summary>
Public Class clsActivation
    ''' <summary>
    ''' Results handed back by CheckUserInfo. ExitFromApplication comes either from a drive-serial
    ''' mismatch or from any exception that reaches CheckUserInfo's outer handler.
    ''' </summary>
    Public Enum UserValidityResult
        RegisteredProduct = 0
        TrialVersion = 1
        CorruptedConfiguration = 2
        ConfigurationNotExists = 3
        ExitFromApplication = 4
    End Enum
#Region "Variable Decaration "
    ''' <summary>
    ''' A 17 by 17 character table that GetKey rebuilds on every call. getKeyValueFromSerialKey also
    ''' reads it, so GetKey has to run first in the same instance, which InstallDateTime does.
    ''' </summary>
    Private tb001(,) As Char
    Private tb002(,) As Char
    ''' <summary>
    ''' Holds one character per timestamp digit, counted from 1. Element 0 stays empty so that
    ''' GetKey can use each position directly as a table row or column.
    ''' </summary>
    Private arrTime() As Object
    ''' <summary>
    ''' Filled by LoadArray and read by GenerateActivationKey, which fails with an exception and
    ''' returns an empty string if LoadArray has not run yet.
    ''' </summary>
    Private ArrAlpha() As Integer
    ''' <summary>
    ''' Drive serial text from GetHddSrNo. KeyWrite stores it as record 126, and CheckHDD later
    ''' compares the current serial's hash against the hash saved for that record.
    ''' </summary>
    Private HddKey As String
    ''' <summary>
    ''' Starts with Chr of the two-digit timestamp prefix, followed by the characters GetKey
    ''' produces, so normally 16 characters. It is also the encryption key for many filler records
    ''' in SaveTextToFile, and CheckUserInfo copies it to gUserKey when it ends.
    ''' </summary>
    Private UserKey As String
    ''' <summary>
    ''' The full timestamp: a two-digit prefix plus the 15-digit body, so normally 17 characters.
    ''' InstallDateTime sets it, and it is the encryption key for the marked records 126 to 130.
    ''' </summary>
    Private ts As String
    ''' <summary>
    ''' A string built by getKeyValueFromSerialKey, normally 16 table characters. It is stored as
    ''' record 129; GetActHash returns that record's hash, and ActiveAvail compares the hash with
    ''' the Info value.
    ''' </summary>
    Private key As String
    ''' <summary>
    ''' Base64 MD5 of the whole stream file, made by GenerateProductId. StoreRegistryInfo writes it
    ''' as "AutoRun info" and RegistryCheckSumExists compares against it, so it must be recomputed
    ''' after every rewrite of the file.
    ''' </summary>
    Private chkProdId As String
    Private UK_hshfile As String
    ''' <summary>
    ''' Base64 MD5 of UserKey, refreshed by every successful InstallDateTime call.
    ''' </summary>
    Private UK_hshReg As String
    Private UK_Reg As String
    ''' <summary>
    ''' The timestamp as stored in the registry value "Product Id", with DXXX as the fallback.
    ''' Several methods overwrite it as a side effect, so its content depends on which checks ran
    ''' last.
    ''' </summary>
    Private ts_Reg As String
    ''' <summary>
    ''' An earlier or fallback timestamp. It is written as record 130 and to DXXX when that value is
    ''' empty, and its MD5 must match the hash that GetOldTsHsh reads back from the file.
    ''' </summary>
    Private ts_old As String
    ''' <summary>
    ''' Set by CheckServerInstall. It decides whether Rand produces an even or an odd prefix for new
    ''' timestamps, and that parity is what CheckServerInstall reads again on later runs.
    ''' </summary>
    Private ServerInstall As Boolean
    ''' <summary>
    ''' Set by CheckTimeStamp when the registry timestamp's hash differs from the file but a DXXX
    ''' value exists. CheckUserInfo then skips rebuilding the configuration.
    ''' </summary>
    Private ActInfoExists As Boolean = False
    Private strDbPath As String
    Private strDbBckPath As String
    Private conn As SqlClient.SqlConnection
    Private InstName As String
    ''' <summary>
    ''' Remaining trial days. CheckUserInfo fills it with 30 for a brand-new timestamp, 0 for a
    ''' reused one without a stream file, and otherwise with the result of RemainingTrialDays.
    ''' </summary>
    Private intTrialDays As Integer
#End Region
    ''' <summary>
    ''' CheckUserInfo assigns UK_Reg only in its trial and rebuild branches. A registered run leaves
    ''' whatever value it had before.
    ''' </summary>
    Public ReadOnly Property UserRegisteredKey() As String
        Get
            Return UK_Reg
        End Get
    End Property
    Public Property TrialDaysLeft() As Integer
        Get
            ' Set only by CheckUserInfo or by a caller through the setter; nothing here recomputes
            ' it on read.
            Return intTrialDays
        End Get
        Set(ByVal value As Integer)
            intTrialDays = value
        End Set
    End Property
#Region "Private Procedures"


    ''' <summary>
    ''' Check Product is installed or not
    ''' </summary>
    ''' <returns>Boolean(True/False)</returns>
    Private Function ProductInstalled() As Boolean
        Try
            ProductInstalled = False
            ' Looks in the current working directory, not the executable's folder, so the result
            ' depends on where the process was started. Any exception leaves False.
            If IO.File.Exists(My.Computer.FileSystem.CurrentDirectory & "\" & My.Resources.Applicationexe) = True Then ProductInstalled = True
        Catch ex As Exception

        End Try
    End Function




    ''' <summary>
    ''' Check Product is open for activation
    ''' </summary>
    ''' <returns>String(Result Option)</returns>
    Private Function ActiveAvail() As String
        ' An empty result means undecided: the ClassRoot key or its DXXX value is missing, or an
        ' exception occurred, for example a missing key in the HKLM path, where OpenSubKey returns
        ' Nothing and the chained call throws.
        ActiveAvail = ""
        Try
            If Registry.ClassesRoot.OpenSubKey(My.Resources.ClassRoot, True) IsNot Nothing Then
                If Registry.ClassesRoot.OpenSubKey(My.Resources.ClassRoot, True).GetValue("DXXX") IsNot Nothing Then
                    ' The HKLM timestamp and DXXX must be identical before Info is looked at. Both
                    ' sides are Objects from GetValue, so the comparison is late-bound.
                    If Registry.LocalMachine.OpenSubKey("SOFTWARE", True).OpenSubKey(My.Resources.CompanyName, True).OpenSubKey(My.Resources.ProjectTitle, True).GetValue("Product Id") = Registry.ClassesRoot.OpenSubKey(My.Resources.ClassRoot, True).GetValue("DXXX") Then
                        If Registry.ClassesRoot.OpenSubKey(My.Resources.ClassRoot, True).GetValue("Info") IsNot Nothing Then
                            If Registry.ClassesRoot.OpenSubKey(My.Resources.ClassRoot, True).GetValue("Info") = GetActHash() Then
                                ActiveAvail = "Product"
                            Else
                                ActiveAvail = "Trial"

                            End If
                        Else
                            ActiveAvail = "Trial"

                        End If
                    Else
                        ' The timestamps differ: the HKCR copy is kept in ts_old so that
                        ' CheckUserInfo can fall back on it.
                        ts_old = Registry.ClassesRoot.OpenSubKey(My.Resources.ClassRoot, True).GetValue("DXXX")
                        ActiveAvail = "Trial"
                    End If
                End If

            End If
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Check tiral version is not updated version
    ''' </summary>
    ''' <returns>Boolean(True/False)</returns>
    Private Function CheckTrialInstall() As Boolean
        Try
            ' Reads the same registry values as ActiveAvail but only reports the state "timestamp
            ' present, Info absent".
            CheckTrialInstall = False
            If Registry.ClassesRoot.OpenSubKey(My.Resources.ClassRoot, True) IsNot Nothing Then
                ' True only when DXXX has text while Info is missing or empty, since a missing
                ' value compares equal to "" here. Both sides are evaluated because And does not
                ' short-circuit.
                If Registry.ClassesRoot.OpenSubKey(My.Resources.ClassRoot, True).GetValue("DXXX") <> "" And Registry.ClassesRoot.OpenSubKey(My.Resources.ClassRoot, True).GetValue("Info") = "" Then
                    CheckTrialInstall = True
                End If
            End If
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Check Registry Time stamp Exists or not 
    ''' </summary>
    ''' <returns>Boolean</returns>
    Private Function RegistryTsExists() As Boolean
        Try
            RegistryTsExists = False
            ' Opening with writable set to True needs write access to HKLM. If access is refused
            ' the call throws and the function keeps False.
            If Not Registry.LocalMachine.OpenSubKey("SOFTWARE", True).OpenSubKey(My.Resources.CompanyName, True) Is Nothing Then
                If Not Registry.LocalMachine.OpenSubKey("SOFTWARE", True).OpenSubKey(My.Resources.CompanyName, True).OpenSubKey(My.Resources.ProjectTitle, True) Is Nothing Then
                    ' Side effect: ts_Reg receives the "Product Id" value. CheckTimeStamp,
                    ' FirstTimeInstall and CheckServerInstall run this first and rely on it.
                    ts_Reg = Registry.LocalMachine.OpenSubKey("SOFTWARE", True).OpenSubKey(My.Resources.CompanyName, True).OpenSubKey(My.Resources.ProjectTitle, True).GetValue("Product Id")
                    ' Because of the Or, this is True whenever the value exists, even if it is
                    ' empty. Only an absent value (Nothing) gives False.
                    If Not ts_Reg Is Nothing Or Not ts_Reg = "" Then RegistryTsExists = True
                End If
            End If
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Check Time Stamp Integrity
    ''' </summary>
    ''' <returns>Boolean</returns>
    Private Function CheckTimeStamp() As Boolean
        ' True when the registry timestamp matches the hash saved in the stream file, or when the
        ' DXXX fallback matches the older saved hash. A missing file, fewer than 68 lines, or any
        ' other exception leaves False.
        CheckTimeStamp = False
        Dim start As Integer
        Dim en As Integer
        Dim strInst As String = ""
        Dim version As String = ""
        Dim auHash As String = ""
        Dim ts As String = ""
        Dim reader As System.IO.StreamReader
        Dim line(0) As String
        Dim md5 As New System.Security.Cryptography.MD5CryptoServiceProvider
        Dim hash, hshStr As String
        Try
            If RegistryTsExists() Then
                ts_Reg = Registry.LocalMachine.OpenSubKey("SOFTWARE", True).OpenSubKey(My.Resources.CompanyName, True).OpenSubKey(My.Resources.ProjectTitle, True).GetValue("Product Id")
            End If
            ' Appending "" turns Nothing into "", so an absent HKLM value counts as empty and DXXX
            ' is tried next.
            If ts_Reg & "" = "" Then
                Try
                    If (Registry.ClassesRoot.OpenSubKey(My.Resources.ClassRoot, True)) IsNot Nothing Then
                        ts_Reg = Registry.ClassesRoot.OpenSubKey(My.Resources.ClassRoot, True).GetValue("DXXX")
                    End If
                    ' A timestamp found only under HKCR is copied back into HKLM, together with
                    ' the current Version and "AutoRun info" values.
                    If Not ts_Reg = "" Then
                        StoreRegistryInfo()
                    End If
                Catch
                End Try
            End If
            ' The path is the drive root, the first three characters such as "C:\", followed by
            ' the StreamPath resource.
            reader = New System.IO.StreamReader(Application.UserAppDataPath.Substring(0, 3) & My.Resources.StreamPath)
            ' The array starts with one element, grows by one on each read and stores into the
            ' next-to-last slot. So line(k) is the file's k-th line counting from zero, and the
            ' last slot stays Nothing.
            While reader.EndOfStream = False
                ReDim Preserve line(UBound(line) + 1)
                line(UBound(line) - 1) = reader.ReadLine
            End While
            reader.Close()
            ' Takes the text between the first "!" and the next "¿". Once en is positive the outer
            ' loop stops, so only the first marked field of the line counts.
            For i As Integer = 0 To line(65).Length - 1
                If en > 0 Then Exit For
                If line(65)(i) = "!" Then
                    For en = i + 1 To line(65).Length - 1
                        If line(65)(en) = "¿" Then
                            strInst = line(65).Substring(i + 1, en - i - 1)
                            ' SaveTextToFile replaced the "==" ending of each 24-character Base64
                            ' MD5 with "¿". Re-adding "==" restores the full hash: a 22-character
                            ' body becomes 24 characters again.
                            strInst = strInst.PadRight(Len(strInst) + 2, "=")
                            Exit For
                        End If
                    Next
                End If
            Next
            en = 0
            For i As Integer = 0 To line(66).Length - 1
                If en > 0 Then Exit For
                If line(66)(i) = "!" Then
                    For en = i + 1 To line(66).Length - 1
                        If line(66)(en) = "¿" Then
                            version = line(66).Substring(i + 1, en - i - 1)
                            version = version.PadRight(Len(version) + 2, "=")
                            Exit For
                        End If
                    Next
                End If
            Next
            For i As Integer = en To line(66).Length - 1
                If start > 0 Then Exit For
                If line(66)(i) = "!" Then
                    For start = i + 1 To line(66).Length - 1
                        If line(66)(start) = "¿" Then
                            auHash = line(66).Substring(i + 1, start - i - 1)
                            auHash = auHash.PadRight(Len(auHash) + 2, "=")
                        End If
                    Next
                End If
            Next
            en = 0
            For i As Integer = 0 To line(67).Length - 1
                If en > 0 Then Exit For
                If line(67)(i) = "!" Then
                    For en = i + 1 To line(67).Length - 1
                        If line(67)(en) = "¿" Then
                            ts = line(67).Substring(i + 1, en - i - 1)
                            ts = ts.PadRight(Len(ts) + 2, "=")
                            Exit For
                        End If
                    Next
                End If
            Next
            UK_hshfile = version
            If Not ts_Reg = "" Then
                ' Same hashing as SaveTextToFile uses: MD5 of the UTF-8 bytes, Base64-encoded. A
                ' match means the registry timestamp is the one saved as record 128.
                If Not auHash = Convert.ToBase64String(md5.ComputeHash(System.Text.Encoding.UTF8.GetBytes(ts_Reg))) Then
                    If Not Registry.ClassesRoot.OpenSubKey(My.Resources.ClassRoot, True) Is Nothing Then
                        If Not Registry.ClassesRoot.OpenSubKey(My.Resources.ClassRoot, True).GetValue("DXXX") Is Nothing Then
                            ts_old = Registry.ClassesRoot.OpenSubKey(My.Resources.ClassRoot, True).GetValue("DXXX")
                            ActInfoExists = True
                        End If
                    End If
                    ' Fallback path: the DXXX timestamp, or the earlier ts_old if DXXX is missing,
                    ' must hash to record 130 as read by GetOldTsHsh. A Nothing ts_old makes
                    ' GetBytes throw, and the handler leaves False.
                    If Not Convert.ToBase64String(md5.ComputeHash(System.Text.Encoding.UTF8.GetBytes(ts_old))) = GetOldTsHsh() Then Return False

                    Return True
                Else
                    Return True
                End If
            Else
                Return False

            End If

        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Check Registry Version Exists or not 
    ''' </summary>
    ''' <returns>Boolean</returns>
    Private Function RegistryCheckSumExists() As Boolean
        ' Needs chkProdId from GenerateProductId. It is True only when "AutoRun info" equals the
        ' current file hash, so any change to the stream file after the last StoreRegistryInfo
        ' makes it False.
        Try
            RegistryCheckSumExists = False
            If Not Registry.LocalMachine.OpenSubKey("SOFTWARE", True).OpenSubKey(My.Resources.CompanyName, True) Is Nothing Then
                If Not Registry.LocalMachine.OpenSubKey("SOFTWARE", True).OpenSubKey(My.Resources.CompanyName, True).OpenSubKey(My.Resources.ProjectTitle, True) Is Nothing Then
                    If Registry.LocalMachine.OpenSubKey("SOFTWARE", True).OpenSubKey(My.Resources.CompanyName, True).OpenSubKey(My.Resources.ProjectTitle, True).GetValue("AutoRun info") = chkProdId Then
                        Return True
                    End If
                End If

            End If
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Check Project is not copied from another client
    ''' </summary>
    ''' <returns>Boolean(True/False)</returns>
    Private Function CheckAppAuthenticity() As Boolean
        Try
            Dim md5 As New System.Security.Cryptography.MD5CryptoServiceProvider
            If Not Registry.ClassesRoot.OpenSubKey(My.Resources.ClassRoot, True) Is Nothing Then
                ' The same test as CheckTimeStamp's fallback, applied directly to the DXXX value.
                ' A missing DXXX value or a missing stream file makes the call throw, and the
                ' result stays False.
                If Convert.ToBase64String(md5.ComputeHash(System.Text.Encoding.UTF8.GetBytes(Registry.ClassesRoot.OpenSubKey(My.Resources.ClassRoot, True).GetValue("DXXX")))) = GetOldTsHsh() Then
                    Return True
                End If
            End If
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Get Old Time stamp hash for product
    ''' </summary>
    ''' <returns>String(Time Stamp Hash)</returns>
    Private Function GetOldTsHsh() As String
        GetOldTsHsh = ""
        Dim start As Integer
        Dim en As Integer
        Dim reader As System.IO.StreamReader
        Dim line(0) As String
        Dim arry(4) As String
        Dim hshOldStr, hshStr As String
        hshOldStr = ""
        Try

            reader = New System.IO.StreamReader(Application.UserAppDataPath.Substring(0, 3) & My.Resources.StreamPath)
            While reader.EndOfStream = False
                ReDim Preserve line(UBound(line) + 1)
                line(UBound(line) - 1) = reader.ReadLine
            End While
            reader.Close()
            ' Finds the first "!", then the second "!", and takes the text up to the next "¿",
            ' which is the hash of record 130 (ts_old). The innermost loop keeps scanning after a
            ' match, but the ciphertext after it uses "ç" in place of "=" and holds no "¿".
            For i As Integer = 0 To line(67).Length - 1
                If en > 0 Then Exit For
                If line(67)(i) = "!" Then
                    For en = i + 1 To line(67).Length - 1
                        If line(67)(en) = "!" Then
                            For d As Integer = en + 1 To line(67).Length - 1
                                If line(67)(d) = "¿" Then
                                    hshOldStr = line(67).Substring(en + 1, d - en - 1)
                                    hshOldStr = hshOldStr.PadRight(Len(hshOldStr) + 2, "=")
                                End If
                            Next
                            Exit For
                        End If
                    Next
                End If
            Next
            Return hshOldStr
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Check product is in first install
    ''' </summary>
    ''' <returns>Boolean(True/False)</returns>
    Private Function FirstTimeInstall() As Boolean
        ' RegistryTsExists runs first and refreshes ts_Reg. Both functions always run because Or
        ' does not short-circuit. The result is False (the default) only when the timestamp exists
        ' and "AutoRun info" matches the current file hash.
        If RegistryTsExists() = False Or RegistryCheckSumExists() = False Then Return True
    End Function
    ''' <summary>
    ''' Check product is installed in this server or not 
    ''' </summary>
    ''' <returns>Boolean(True/False)</returns>
    Public Function CheckServerInstall() As Boolean
        Try
            ' Decides from the parity of the two-digit timestamp prefix: Rand picks even prefixes
            ' for server installs, so for example prefix 68 passes at once. Without a registry
            ' timestamp the function returns False and leaves ServerInstall unchanged.
            If RegistryTsExists() Then
                Dim ts As String
                ts = Registry.LocalMachine.OpenSubKey("SOFTWARE", True).OpenSubKey(My.Resources.CompanyName, True).OpenSubKey(My.Resources.ProjectTitle, True).GetValue("Product Id")
                If Val(ts.Substring(0, 2)) Mod 2 = 0 Then
                    CheckServerInstall = True
                    ServerInstall = True
                ElseIf Val(ts.Substring(0, 2)) Mod 2 <> 0 Then
                    ' Odd prefix: the check passes only if the "Server" value contains this
                    ' computer's name, compared without regard to case. A missing "Server" value
                    ' makes ToString throw; the handler then returns False and leaves
                    ' ServerInstall as it was.
                    If Registry.LocalMachine.OpenSubKey("SOFTWARE", True).OpenSubKey(My.Resources.CompanyName, True).OpenSubKey(My.Resources.ProjectTitle, True).GetValue("Server").ToString.ToUpper.Contains(My.Computer.Name.ToUpper) Then
                        CheckServerInstall = True
                        ServerInstall = True
                    Else
                        CheckServerInstall = False
                        ServerInstall = False
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
    End Function

#End Region

    ''' <summary>
    ''' Entry point of initial validation
    ''' </summary>
    ''' <returns>UserValidityResult</returns>
    Public Function CheckUserInfo() As UserValidityResult
        Dim strActAvail As String
        Try
            ' Starts from a trial result and a trial caption in gActivationKey; later branches
            ' overwrite both.
            CheckUserInfo = UserValidityResult.TrialVersion
            gActivationKey = "Licensed to : Trial Version"

            ' If the stream file exists it is verified. Otherwise the Else branch builds a new
            ' configuration from whatever timestamp the registry still holds.
            If IO.File.Exists(Application.UserAppDataPath.Substring(0, 3) & My.Resources.StreamPath) = True Then
                ' chkProdId must be computed before CheckTimeStamp, because that method's fallback
                ' can call StoreRegistryInfo, which writes it.
                GenerateProductId()
                HddKey = GetHddSrNo()
                ' The drive serial must hash to record 126. A mismatch ends the check at once, but
                ' Label still copies UserKey to gUserKey.
                If CheckHDD(HddKey) = False Then
                    CheckUserInfo = UserValidityResult.ExitFromApplication
                    GoTo Label
                End If
                If CheckTimeStamp() = True Then
                    strActAvail = ActiveAvail()
                    ' Registered: InstallDateTime regenerates UserKey and ts from the stored
                    ' timestamp. UK_Reg and intTrialDays are left untouched on this path.
                    If strActAvail = "Product" Then
                        ts_old = ts_Reg
                        InstallDateTime(ts_Reg)
                        gActivationKey = "Licensed to : " & My.Computer.Name
                        CheckUserInfo = UserValidityResult.RegisteredProduct
                    ElseIf strActAvail = "Trial" Then
                        ' Trial: ts_old prefers the HKLM value and uses DXXX only when the HKLM
                        ' key is missing. The remaining days are counted from ts_old, not from
                        ' ts_Reg.
                        ts_Reg = Registry.LocalMachine.OpenSubKey("SOFTWARE", True).OpenSubKey(My.Resources.CompanyName, True).OpenSubKey(My.Resources.ProjectTitle, True).GetValue("Product Id")
                        Try
                            If Not Registry.LocalMachine.OpenSubKey("SOFTWARE", True).OpenSubKey(My.Resources.CompanyName, True).OpenSubKey(My.Resources.ProjectTitle, True) Is Nothing Then
                                ts_old = Registry.LocalMachine.OpenSubKey("SOFTWARE", True).OpenSubKey(My.Resources.CompanyName, True).OpenSubKey(My.Resources.ProjectTitle, True).GetValue("Product Id")
                            ElseIf Not Registry.ClassesRoot.OpenSubKey(My.Resources.ClassRoot, True) Is Nothing Then
                                ts_old = Registry.ClassesRoot.OpenSubKey(My.Resources.ClassRoot, True).GetValue("DXXX")
                            End If
                        Catch
                        End Try
                        CheckUserInfo = UserValidityResult.TrialVersion
                        ' InstallDateTime sets ts to its argument, so the next line leaves ts_Reg
                        ' unchanged unless the call failed early.
                        InstallDateTime(ts_Reg)
                        ts_Reg = ts
                        intTrialDays = RemainingTrialDays(ts_old)
                        UK_Reg = UserKey
                    Else
                        ' Undecided (empty ActiveAvail result): the file and registry are rebuilt
                        ' from ts_Reg. InstallDateTime fills tb001 and UserKey, and LoadArray
                        ' fills ArrAlpha; getKeyValueFromSerialKey needs both, so they must come
                        ' first.
                        InstallDateTime(ts_Reg)
                        ts_Reg = ts
                        intTrialDays = RemainingTrialDays(ts_Reg)
                        UK_Reg = UserKey
                        HddKey = GetHddSrNo()
                        LoadArray()

                        getKeyValueFromSerialKey(UK_Reg, ts_Reg)

                        ts_old = ts_Reg
                        ' KeyWrite must run before GenerateProductId, and that before
                        ' StoreRegistryInfo, so that "AutoRun info" receives the hash of the file
                        ' just written and RegistryCheckSumExists passes next time.
                        KeyWrite()
                        GenerateProductId()
                        StoreRegistryInfo()
                        Try
                            ' DXXX is written only when the key or the value is missing or empty,
                            ' so an existing DXXX timestamp survives the rebuild.
                            If Registry.ClassesRoot.OpenSubKey(My.Resources.ClassRoot, True) Is Nothing Then
                                Registry.ClassesRoot.CreateSubKey(My.Resources.ClassRoot, Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree)
                                Registry.ClassesRoot.OpenSubKey(My.Resources.ClassRoot, True).SetValue("DXXX", ts_old)
                            ElseIf Registry.ClassesRoot.OpenSubKey(My.Resources.ClassRoot, True).GetValue("DXXX") = "" Then
                                Registry.ClassesRoot.OpenSubKey(My.Resources.ClassRoot, True).SetValue("DXXX", ts_old)
                            End If
                        Catch
                        End Try
                    End If

                Else
                    ' The timestamp check failed and there is no DXXX fallback: rebuild from
                    ' ts_old and report ConfigurationNotExists. When a DXXX value is present,
                    ' nothing is rewritten and the result stays TrialVersion.
                    If ActInfoExists = False Then
                        CheckUserInfo = UserValidityResult.ConfigurationNotExists
                        ts_Reg = ts_old
                        InstallDateTime(ts_Reg)
                        ts_Reg = ts
                        HddKey = GetHddSrNo()
                        LoadArray()
                        UK_Reg = UserKey
                        getKeyValueFromSerialKey(UK_Reg, ts_Reg)
                        ts_old = ts_Reg
                        KeyWrite()
                        GenerateProductId()
                        StoreRegistryInfo()
                        Try
                            If Registry.ClassesRoot.OpenSubKey(My.Resources.ClassRoot, True) Is Nothing Then
                                Registry.ClassesRoot.CreateSubKey(My.Resources.ClassRoot, Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree)
                                Registry.ClassesRoot.OpenSubKey(My.Resources.ClassRoot, True).SetValue("DXXX", ts_old)
                            ElseIf Registry.ClassesRoot.OpenSubKey(My.Resources.ClassRoot, True).GetValue("DXXX") = "" Then
                                Registry.ClassesRoot.OpenSubKey(My.Resources.ClassRoot, True).SetValue("DXXX", ts_old)
                            End If
                        Catch
                        End Try
                    End If
                End If
            Else
                Try
                    ' No stream file. This ts is the class field, so the later InstallDateTime
                    ' call works on it directly. A missing HKLM path throws, and the handler skips
                    ' to the DXXX retry.
                    If Not Registry.LocalMachine.OpenSubKey("SOFTWARE", True).OpenSubKey(My.Resources.CompanyName, True).OpenSubKey(My.Resources.ProjectTitle, True) Is Nothing Then
                        ts = Registry.LocalMachine.OpenSubKey("SOFTWARE", True).OpenSubKey(My.Resources.CompanyName, True).OpenSubKey(My.Resources.ProjectTitle, True).GetValue("Product Id")
                    ElseIf Not Registry.ClassesRoot.OpenSubKey(My.Resources.ClassRoot, True) Is Nothing Then
                        ts = Registry.ClassesRoot.OpenSubKey(My.Resources.ClassRoot, True).GetValue("DXXX")
                    End If
                Catch
                End Try
                ' A missing value read into a String is Nothing, which equals "" here, so both
                ' absent and empty values lead to the retry and then to a new timestamp.
                If ts = "" Then
                    Try
                        If Not Registry.ClassesRoot.OpenSubKey(My.Resources.ClassRoot, True) Is Nothing Then
                            ts = Registry.ClassesRoot.OpenSubKey(My.Resources.ClassRoot, True).GetValue("DXXX")
                        End If
                    Catch
                    End Try
                End If
                ' Nothing is stored anywhere: a fresh timestamp with 30 days. A surviving
                ' timestamp is reused with 0 days, so deleting only the stream file does not start
                ' a new trial.
                If ts = "" Then
                    InstallDateTime()
                    intTrialDays = 30
                Else
                    InstallDateTime(ts)

                    intTrialDays = 0
                End If
                ' The same write sequence as the rebuild branches: key, file, file hash with
                ' registry values, then DXXX.
                ts_Reg = ts
                UK_Reg = UserKey
                ts_old = ts_Reg
                CheckUserInfo = UserValidityResult.TrialVersion
                HddKey = GetHddSrNo()
                LoadArray()
                ' ArrAlpha comes from LoadArray just above, and tb001 from the GetKey call inside
                ' InstallDateTime.
                getKeyValueFromSerialKey(UK_Reg, ts_Reg)
                KeyWrite()
                GenerateProductId()
                StoreRegistryInfo()
                Try
                    If Registry.ClassesRoot.OpenSubKey(My.Resources.ClassRoot, True) Is Nothing Then
                        Registry.ClassesRoot.CreateSubKey(My.Resources.ClassRoot, Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree)
                        Registry.ClassesRoot.OpenSubKey(My.Resources.ClassRoot, True).SetValue("DXXX", ts_old)
                    ElseIf Registry.ClassesRoot.OpenSubKey(My.Resources.ClassRoot, True).GetValue("DXXX") = "" Then
                        Registry.ClassesRoot.OpenSubKey(My.Resources.ClassRoot, True).SetValue("DXXX", ts_old)
                    End If
                Catch
                End Try
            End If
        Catch ex As Exception
            ' Any unhandled error is shown to the user and ends with ExitFromApplication.
            MsgBox(ex.Message)
            CheckUserInfo = UserValidityResult.ExitFromApplication
        End Try
Label:
        ' Runs on every path, including the early jump after a failed drive check, so gUserKey
        ' always reflects the last UserKey.
        gUserKey = UserKey
    End Function


    ''' <summary>
    ''' Get the Remaining Days of Trial Version
    ''' </summary>
    ''' <param name="_ts">String(Installation TimeStamp)</param>
    ''' <returns>Integer</returns>
    Private Function RemainingTrialDays(ByVal _ts As String) As Integer
        Dim RegTs As Date = Date.Now
        Dim reg_mnth, reg_yr, reg_hr, reg_min, reg_sec, reg_ms, reg_date As String
        Dim key As Integer
        Dim actkey As String
        Dim intRem As Integer
        ' Any path that does not return explicitly, including elapsed days of 30 or more and parse
        ' failures, yields 0.
        RemainingTrialDays = 0
        Try
            reg_mnth = ""
            reg_date = ""
            reg_yr = ""
            ' The timestamp is two digits that choose the layout, followed by the 15-digit body
            ' from InstallDateTime. The second digit picks the field order: prefix 72 uses case 2,
            ' which reads day, second, minute, year, millisecond, month and hour in that order.
            key = CType(_ts.Substring(0, 2), Integer)
            Select Case Mid(key, 2, 1)
                Case 0
                    actkey = _ts.Substring(2)
                    reg_date = Mid(actkey, 1, 2) : reg_mnth = Mid(actkey, 3, 2) : reg_min = Mid(actkey, 5, 2) : reg_sec = Mid(actkey, 7, 2) : reg_ms = Mid(actkey, 9, 3) : reg_yr = Mid(actkey, 12, 2) : reg_hr = Mid(actkey, 14, 2)
                Case 1
                    actkey = _ts.Substring(2)
                    reg_min = Mid(actkey, 1, 2) : reg_sec = Mid(actkey, 3, 2) : reg_ms = Mid(actkey, 5, 3) : reg_date = Mid(actkey, 8, 2) : reg_mnth = Mid(actkey, 10, 2) : reg_yr = Mid(actkey, 12, 2) : reg_hr = Mid(actkey, 14, 2)
                Case 2
                    actkey = _ts.Substring(2)
                    reg_date = Mid(actkey, 1, 2) : reg_sec = Mid(actkey, 3, 2) : reg_min = Mid(actkey, 5, 2) : reg_yr = Mid(actkey, 7, 2) : reg_ms = Mid(actkey, 9, 3) : reg_mnth = Mid(actkey, 12, 2) : reg_hr = Mid(actkey, 14, 2)
                Case 3
                    actkey = _ts.Substring(2)
                    reg_min = Mid(actkey, 1, 2) : reg_sec = Mid(actkey, 3, 2) : reg_ms = Mid(actkey, 5, 3) : reg_date = Mid(actkey, 8, 2) : reg_mnth = Mid(actkey, 10, 2) : reg_yr = Mid(actkey, 12, 2) : reg_hr = Mid(actkey, 14, 2)
                Case 4
                    actkey = _ts.Substring(2)
                    reg_mnth = Mid(actkey, 1, 2) : reg_yr = Mid(actkey, 3, 2) : reg_hr = Mid(actkey, 5, 2) : reg_min = Mid(actkey, 7, 2) : reg_sec = Mid(actkey, 9, 2) : reg_ms = Mid(actkey, 11, 3) : reg_date = Mid(actkey, 14, 2)
                Case 5

                    actkey = _ts.Substring(2)
                    reg_yr = Mid(actkey, 1, 2) : reg_hr = Mid(actkey, 3, 2) : reg_min = Mid(actkey, 5, 2) : reg_sec = Mid(actkey, 7, 2) : reg_ms = Mid(actkey, 9, 3) : reg_date = Mid(actkey, 12, 2) : reg_mnth = Mid(actkey, 14, 2)
                Case 6
                    actkey = _ts.Substring(2)
                    reg_yr = Mid(actkey, 1, 2) : reg_ms = Mid(actkey, 3, 3) : reg_mnth = Mid(actkey, 6, 2) : reg_hr = Mid(actkey, 8, 2) : reg_date = Mid(actkey, 10, 2) : reg_sec = Mid(actkey, 12, 2) : reg_min = Mid(actkey, 14, 2)
                Case 7
                    actkey = _ts.Substring(2)
                    reg_ms = Mid(actkey, 1, 3) : reg_date = Mid(actkey, 4, 2) : reg_mnth = Mid(actkey, 6, 2) : reg_yr = Mid(actkey, 8, 2) : reg_hr = Mid(actkey, 10, 2) : reg_min = Mid(actkey, 12, 2) : reg_sec = Mid(actkey, 14, 2)
                Case 8
                    actkey = _ts.Substring(2)
                    reg_sec = Mid(actkey, 1, 2) : reg_ms = Mid(actkey, 3, 3) : reg_date = Mid(actkey, 6, 2) : reg_mnth = Mid(actkey, 8, 2) : reg_yr = Mid(actkey, 10, 2) : reg_hr = Mid(actkey, 12, 2) : reg_min = Mid(actkey, 14, 2)
                Case 9
                    actkey = _ts.Substring(2)
                    reg_min = Mid(actkey, 1, 2) : reg_ms = Mid(actkey, 3, 3) : reg_date = Mid(actkey, 6, 2) : reg_sec = Mid(actkey, 8, 2) : reg_mnth = Mid(actkey, 10, 2) : reg_yr = Mid(actkey, 12, 2) : reg_hr = Mid(actkey, 14, 2)
            End Select

            ' Rebuilds a date text such as "05-March-24" from the day, the month name and the
            ' two-digit year. MonthName and CDate both follow the current culture.
            Dim str As String() = New String(4) {reg_date, "-", MonthName(reg_mnth), "-", reg_yr}
            ' If fewer than 30 days have passed, the function returns 30 minus the elapsed days:
            ' an install 12 days ago gives 18. A date in the future gives 0.
            If RegTs.Subtract(CDate(String.Concat(str))).Days < 30 Then
                Dim ts As TimeSpan
                Dim str1 As String() = New String(4) {reg_date, "-", MonthName(reg_mnth), "-", reg_yr}
                ts = RegTs.Subtract(CDate(String.Concat(str1)))
                If ts.Days < 0 Then
                    Return 0
                Else
                    Dim num2 As Integer = 30
                    Dim str2 As String() = New String(4) {reg_date, "-", MonthName(reg_mnth), "-", reg_yr}
                    ts = RegTs.Subtract(CDate(String.Concat(str2)))
                    ' Days here are 0 to 29, so the result is 1 to 30 and Math.Abs never changes
                    ' the sign.
                    Return Math.Abs(num2 - ts.Days)
                End If
            End If
        Catch ex As Exception
            ShowMessage(ex.Message, "Warning")
        End Try
    End Function
    ''' <summary>
    ''' Get a formatted part of the current date and time
    ''' </summary>
    ''' <param name="pFormat">String(date pattern)</param>
    ''' <returns>String(Formatted Sting)</returns>
    Private Function DTString(ByVal pFormat As String) As String
        DTString = ""
        Dim reval As String = ""
        Try
            ' Each part is zero-padded to a fixed width so that timestamps always have 15 digits:
            ' two each for day, month, year, hour, minute and second, and three for milliseconds.
            ' An unknown format returns "".
            Select Case pFormat
                Case "D"
                    reval = DateTime.Today.Day
                    If Len(reval) = 1 Then reval = "0" & reval
                Case "M"
                    reval = Month(Now)
                    If Len(reval) = 1 Then reval = "0" & reval
                Case "Y"
                    reval = Year(Now)
                    ' A four-digit year keeps its last two digits, so 2024 becomes "24".
                    If Len(reval) > 2 Then
                        reval = Mid(reval, 3, 2)
                    ElseIf Len(reval) = 1 Then
                        reval = "0" & reval
                    End If
                Case "H"
                    reval = Hour(Now)
                    If Len(reval) = 1 Then reval = "0" & reval
                Case "MI"
                    reval = Minute(Now)
                    If Len(reval) = 1 Then reval = "0" & reval
                Case "S"
                    reval = Second(Now)
                    If Len(reval) = 1 Then reval = "0" & reval
                Case "MS"
                    reval = DateTime.Now.Millisecond
                    ' Milliseconds run from 0 to 999 and are left-padded, so 7 becomes "007".
                    If Len(reval) < 3 Then
                        reval = getString("0", 3 - Len(reval)) & reval
                    ElseIf Len(reval) > 3 Then
                        reval = Mid(reval, 1, 3)
                    End If
            End Select
            Return reval
        Catch ex As Exception
            ShowMessage(ex.Message, "Warning")
        End Try
    End Function
    ''' <summary>
    ''' Time Stamp Generation
    ''' </summary>
    ''' <param name="p_ts">String(Empty for New Generation)</param>
    ''' <returns>String(Formatted Timestamp)</returns>
    Public Function InstallDateTime(Optional ByVal p_ts As String = "") As String
        InstallDateTime = ""
        Dim key As Integer
        Dim actkey As String
        Dim md5 As New System.Security.Cryptography.MD5CryptoServiceProvider
        Try
            actkey = ""
            ' An empty argument creates a new timestamp and returns "". An existing timestamp only
            ' regenerates UserKey and returns it in dashed groups.
            If p_ts = "" Then
                ' The key is a character code from 65 to 90 (A to Z), even or odd according to
                ' ServerInstall. Its second digit picks one of ten field orders, and its first
                ' digit (6 to 9) picks the GetKey mode: 72 gives order 2, mode 7 and the letter
                ' "H".
                key = Rand(65, 90)
                Select Case Mid(key, 2, 1)
                    Case 0
                        actkey = (DTString("D") & DTString("M") & DTString("MI") & DTString("S") & DTString("MS") & DTString("Y") & DTString("H"))
                    Case 1
                        actkey = (DTString("MI") & DTString("S") & DTString("MS") & DTString("D") & DTString("M") & DTString("Y") & DTString("H"))
                    Case 2
                        actkey = (DTString("D") & DTString("S") & DTString("MI") & DTString("Y") & DTString("MS") & DTString("M") & DTString("H"))
                    Case 3
                        actkey = (DTString("M") & DTString("S") & DTString("MS") & DTString("D") & DTString("M") & DTString("Y") & DTString("H"))
                    Case 4
                        actkey = (DTString("M") & DTString("Y") & DTString("H") & DTString("MI") & DTString("S") & DTString("MS") & DTString("D"))
                    Case 5
                        actkey = (DTString("Y") & DTString("H") & DTString("MI") & DTString("S") & DTString("MS") & DTString("D") & DTString("M"))
                    Case 6
                        actkey = (DTString("Y") & DTString("MS") & DTString("M") & DTString("H") & DTString("D") & DTString("S") & DTString("MI"))
                    Case 7
                        actkey = (DTString("MS") & DTString("D") & DTString("M") & DTString("Y") & DTString("H") & DTString("MI") & DTString("S"))
                    Case 8
                        actkey = (DTString("S") & DTString("MS") & DTString("D") & DTString("M") & DTString("Y") & DTString("H") & DTString("MI"))
                    Case 9
                        actkey = (DTString("MI") & DTString("MS") & DTString("D") & DTString("S") & DTString("M") & DTString("Y") & DTString("H"))
                End Select
                ' The body has 15 digits. arrTime copies them from position 1, which is why GetKey
                ' looks for an upper bound of 15.
                ts = actkey
                ReDim arrTime(Len(actkey))
                For i As Integer = 1 To Len(actkey)
                    arrTime(i) = Mid(actkey, i, 1)
                Next i
                ' The letter followed by 15 table characters gives a 16-character UserKey.
                UserKey = Chr(key) & GetKey(arrTime, Mid(key, 1, 1))


                UserKey.ToCharArray()
                ' Asc(Chr(key)) is just key, so ts becomes the two-digit prefix followed by the
                ' body, for example "72" plus 15 digits, 17 characters in total.
                ts = Asc(Chr(key)) & ts
                UK_hshReg = Convert.ToBase64String(md5.ComputeHash(System.Text.Encoding.UTF8.GetBytes(UserKey)))
            Else
                ' The two-character prefix is converted implicitly to Integer. Non-numeric text
                ' throws, and the function only shows a warning.
                key = p_ts.Substring(0, 2)
                actkey = p_ts.Substring(2)

                ts = p_ts

                ReDim arrTime(Len(actkey))
                For i As Integer = 1 To Len(actkey)
                    arrTime(i) = Mid(actkey, i, 1)
                Next i
                UserKey = Chr(key) & GetKey(arrTime, Mid(key, 1, 1))


                UserKey.ToCharArray()
                ' Groups UserKey in fours: a dash goes before indexes 4, 8 and 12, so 16
                ' characters become "ABCD-EFGH-IJKL-MNOP".
                For i As Integer = 0 To UBound(UserKey.ToCharArray)
                    If i Mod 4 = 0 And i > 0 Then InstallDateTime &= "-"
                    InstallDateTime = InstallDateTime + UserKey.ToCharArray()(i)

                Next
                UK_hshReg = Convert.ToBase64String(md5.ComputeHash(System.Text.Encoding.UTF8.GetBytes(UserKey)))

            End If
        Catch ex As Exception
            ShowMessage(ex.Message, "Warning")
        End Try
    End Function

    ''' <summary>
    ''' Store Information to the registry
    ''' </summary>
    Private Sub StoreRegistryInfo()
        Try
            ' CreateSubKey opens the key if it already exists, so this method can run repeatedly.
            ' "Product Id" takes ts_Reg and "AutoRun info" takes chkProdId, so both must be
            ' current first. Write access to HKLM is required, and failures are swallowed.
            Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE", True).CreateSubKey(My.Resources.CompanyName, Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree)
            Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE", True).OpenSubKey(My.Resources.CompanyName, True).CreateSubKey(My.Resources.ProjectTitle)
            Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE", True).OpenSubKey(My.Resources.CompanyName, True).OpenSubKey(My.Resources.ProjectTitle, True).SetValue("Version", My.Resources.Version)
            Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE", True).OpenSubKey(My.Resources.CompanyName, True).OpenSubKey(My.Resources.ProjectTitle, True).SetValue("AutoRun info", chkProdId)
            Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE", True).OpenSubKey(My.Resources.CompanyName, True).OpenSubKey(My.Resources.ProjectTitle, True).SetValue("Product Id", ts_Reg)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Get Product info hash
    ''' </summary>
    ''' <returns>String(Section Hash)</returns>
    Public Function GetActHash() As String
        GetActHash = ""
        Dim start As Integer
        Dim en As Integer
        Dim reader As System.IO.StreamReader
        Dim line(0) As String
        Dim arry(4) As String
        Dim hshOldStr As String
        hshOldStr = ""
        Try

            ' Reads the stream file the same way CheckTimeStamp does.
            reader = New System.IO.StreamReader(Application.UserAppDataPath.Substring(0, 3) & My.Resources.StreamPath)
            While reader.EndOfStream = False
                ReDim Preserve line(UBound(line) + 1)
                line(UBound(line) - 1) = reader.ReadLine
            End While
            reader.Close()
            For i As Integer = 0 To line(67).Length - 1
                If en > 0 Then Exit For
                If line(67)(i) = "!" Then
                    For en = i + 1 To line(67).Length - 1
                        If line(67)(en) = "¿" Then
                            hshOldStr = line(67).Substring(i + 1, en - i - 1)
                            hshOldStr = hshOldStr.PadRight(Len(hshOldStr) + 2, "=")
                            Exit For
                        End If
                    Next
                End If
            Next
            Return hshOldStr
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Check Hdd serial Number is same as in stream hash
    ''' </summary>
    ''' <param name="Hdd">string(Hdd Serial number)</param>
    ''' <returns>Boolean(True/False)</returns>
    Public Function CheckHDD(ByVal Hdd As String) As Boolean
        CheckHDD = False
        Dim HdHshStr As String
        Dim chk1 As String = ""
        Dim reader As System.IO.StreamReader
        Dim line(0) As String
        Try

            Dim md5 As New System.Security.Cryptography.MD5CryptoServiceProvider

            Dim hash, hshStr As String

            ' Hashes the serial the same way SaveTextToFile hashes records, so the result can be
            ' compared with the stored field.
            hash = Convert.ToBase64String(md5.ComputeHash(System.Text.Encoding.UTF8.GetBytes(Hdd)))
            reader = New System.IO.StreamReader(Application.UserAppDataPath.Substring(0, 3) & My.Resources.StreamPath)
            While reader.EndOfStream = False
                ReDim Preserve line(UBound(line) + 1)
                line(UBound(line) - 1) = reader.ReadLine
            End While
            reader.Close()
            Dim en As Integer
            For i As Integer = 0 To line(65).Length - 1
                If en > 0 Then Exit For
                If line(65)(i) = "!" Then
                    For en = i + 1 To line(65).Length - 1
                        If line(65)(en) = "¿" Then
                            chk1 = line(65).Substring(i + 1, en - i - 1)
                            chk1 = chk1.PadRight(Len(chk1) + 2, "=")
                            Exit For
                        End If
                    Next
                End If
            Next
            ' A missing or short file throws, which leaves False. CheckUserInfo treats False as
            ' ExitFromApplication.
            If chk1 = hash Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Get Hard Disk C 32 Digit Serial number
    ''' </summary>
    ''' <returns>String(32 digit hexadecimal serial number)</returns>
    Public Function GetHddSrNo() As String
        GetHddSrNo = ""
        Try
            Dim str1 As String = ""
            Dim i As Integer = 0
            Dim sbuild As New StringBuilder
            ' Only the first entry of the loaded drive list is used.
            Dim drives As New IOEx.DriveListEx()
            drives.Load()
            str1 = drives(0).SerialNumber
            ' Walks the serial two characters at a time and turns each pair into one character, so
            ' the result is about half as long as the raw serial.
            For i = 1 To str1.Length - 1 Step 2
                sbuild.Append(Convert.ToChar(Convert.ToInt32(Asc(Mid(str1, i, 2)), 16)))
            Next
            ' Upper-cased so that the hash compared by CheckHDD does not depend on letter case.
            GetHddSrNo = sbuild.ToString().ToUpper
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Generate product ID from the hash of the stream file
    ''' </summary>
    Private Sub GenerateProductId()
        Dim barrImage As Byte()
        Dim md5 As New System.Security.Cryptography.MD5CryptoServiceProvider
        Try
            Dim reader As System.IO.StreamReader
            Dim hshvalue As Byte()
            ' Hashes the file text after decoding and re-encoding it as UTF-8. It must run after
            ' KeyWrite whenever the file is rewritten, or "AutoRun info" will not match.
            reader = New System.IO.StreamReader(Application.UserAppDataPath.Substring(0, 3) & My.Resources.StreamPath)
            Dim stream As String = reader.ReadToEnd()
            reader.Close()
            barrImage = System.Text.Encoding.UTF8.GetBytes(stream)
            hshvalue = md5.ComputeHash(barrImage)
            chkProdId = Convert.ToBase64String(hshvalue)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' ErrInfo is never assigned, so callers always see it unchanged. Read failures return "".
    ''' </summary>
    Public Function GetFileContents(ByVal FullPath As String, Optional ByRef ErrInfo As String = "") As String
        Dim strContents As String
        Dim objReader As IO.StreamReader
        GetFileContents = ""
        Try
            objReader = New IO.StreamReader(FullPath)
            strContents = objReader.ReadToEnd()
            objReader.Close()
            GetFileContents = strContents
        Catch Ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Get a String filled with asked Char for asked number of time
    ''' </summary>
    ''' <param name="pCHR">String(Required character)</param>
    ''' <param name="pnumber">Integer(Character Length)</param>
    ''' <returns>String(Formatted string)</returns>
    Private Function getString(ByVal pCHR As String, ByVal pnumber As Integer) As String
        Dim i As Integer
        getString = ""
        ' A count of zero or less gives "".
        For i = 1 To pnumber
            getString = getString & pCHR
        Next i
    End Function
    ''' <summary>
    ''' Generates a random number between 2 values.
    ''' </summary>
    ''' <param name="Low">low end of the range.</param>
    ''' <param name="High">high end of the range.</param>
    ''' <returns>Random number between Low and High.</returns>
    Private Function Rand(ByVal Low As Integer, ByVal High As Integer) As Integer
        ' Starts at -1 so that the loop body runs at least once: -1 is odd and also below Low.
        Rand = -1

        If ServerInstall = True Then
            While (Rand Mod 2 <> 0) Or Rand < Low
                ' Int((High - Low + 1) * Rnd()) + Low covers Low to High inclusive; for 65 to 90
                ' that is 26 values. Draws repeat until the parity fits, even for server installs
                ' and odd otherwise.
                Rand = Int((High - Low + 1) * Rnd()) + Low
            End While

        Else
            While (Rand Mod 2 = 0) Or Rand < Low
                Rand = Int((High - Low + 1) * Rnd()) + Low
            End While

        End If
    End Function
    ''' <summary>
    ''' Get key value from particular array
    ''' </summary>
    ''' <param name="UIT">Object(Array)</param>
    ''' <param name="mode">Integer(key code)</param>
    ''' <param name="type">String(Empty/'IP')</param>
    ''' <returns>Object(Result)</returns>
    Private Function GetKey(ByVal UIT As Object, ByVal mode As Integer, Optional ByVal type As String = "") As Object
        GetKey = Nothing
        Dim rr_Char() As String = Nothing
        Try
            Dim ret_CHar() As String = Nothing
            ' The table is rebuilt in full on every call, which is what makes it available to
            ' getKeyValueFromSerialKey afterwards.
            ReDim tb001(16, 16)
            tb001(0, 0) = "U" : tb001(0, 1) = "H" : tb001(0, 2) = "O" : tb001(0, 3) = "T" : tb001(0, 4) = "Y" : tb001(0, 5) = "1" : tb001(0, 6) = "4" : tb001(0, 7) = "A" : tb001(0, 8) = "6" : tb001(0, 9) = "V" : tb001(0, 10) = "B" : tb001(0, 11) = "C" : tb001(0, 12) = "N" : tb001(0, 13) = "E" : tb001(0, 14) = "0" : tb001(0, 15) = "D" : tb001(0, 16) = "K"
            tb001(1, 0) = "B" : tb001(1, 1) = "Q" : tb001(1, 2) = "R" : tb001(1, 3) = "P" : tb001(1, 4) = "S" : tb001(1, 5) = "F" : tb001(1, 6) = "9" : tb001(1, 7) = "5" : tb001(1, 8) = "C" : tb001(1, 9) = "I" : tb001(1, 10) = "D" : tb001(1, 11) = "E" : tb001(1, 12) = "L" : tb001(1, 13) = "8" : tb001(1, 14) = "A" : tb001(1, 15) = "V" : tb001(1, 16) = "4"
            tb001(2, 0) = "V" : tb001(2, 1) = "R" : tb001(2, 2) = "E" : tb001(2, 3) = "S" : tb001(2, 4) = "W" : tb001(2, 5) = "8" : tb001(2, 6) = "T" : tb001(2, 7) = "2" : tb001(2, 8) = "D" : tb001(2, 9) = "9" : tb001(2, 10) = "X" : tb001(2, 11) = "O" : tb001(2, 12) = "3" : tb001(2, 13) = "A" : tb001(2, 14) = "B" : tb001(2, 15) = "P" : tb001(2, 16) = "6"
            tb001(3, 0) = "C" : tb001(3, 1) = "T" : tb001(3, 2) = "Q" : tb001(3, 3) = "B" : tb001(3, 4) = "R" : tb001(3, 5) = "O" : tb001(3, 6) = "E" : tb001(3, 7) = "P" : tb001(3, 8) = "H" : tb001(3, 9) = "0" : tb001(3, 10) = "8" : tb001(3, 11) = "6" : tb001(3, 12) = "D" : tb001(3, 13) = "J" : tb001(3, 14) = "9" : tb001(3, 15) = "5" : tb001(3, 16) = "N"
            tb001(4, 0) = "X" : tb001(4, 1) = "W" : tb001(4, 2) = "D" : tb001(4, 3) = "5" : tb001(4, 4) = "N" : tb001(4, 5) = "I" : tb001(4, 6) = "Q" : tb001(4, 7) = "E" : tb001(4, 8) = "V" : tb001(4, 9) = "T" : tb001(4, 10) = "G" : tb001(4, 11) = "B" : tb001(4, 12) = "Z" : tb001(4, 13) = "P" : tb001(4, 14) = "C" : tb001(4, 15) = "1" : tb001(4, 16) = "Y"
            tb001(5, 0) = "Z" : tb001(5, 1) = "S" : tb001(5, 2) = "A" : tb001(5, 3) = "E" : tb001(5, 4) = "V" : tb001(5, 5) = "Y" : tb001(5, 6) = "X" : tb001(5, 7) = "T" : tb001(5, 8) = "9" : tb001(5, 9) = "R" : tb001(5, 10) = "3" : tb001(5, 11) = "M" : tb001(5, 12) = "5" : tb001(5, 13) = "W" : tb001(5, 14) = "7" : tb001(5, 15) = "N" : tb001(5, 16) = "2"
            tb001(6, 0) = "L" : tb001(6, 1) = "O" : tb001(6, 2) = "F" : tb001(6, 3) = "M" : tb001(6, 4) = "P" : tb001(6, 5) = "N" : tb001(6, 6) = "A" : tb001(6, 7) = "H" : tb001(6, 8) = "I" : tb001(6, 9) = "B" : tb001(6, 10) = "W" : tb001(6, 11) = "3" : tb001(6, 12) = "Q" : tb001(6, 13) = "4" : tb001(6, 14) = "D" : tb001(6, 15) = "C" : tb001(6, 16) = "7"
            tb001(7, 0) = "H" : tb001(7, 1) = "G" : tb001(7, 2) = "9" : tb001(7, 3) = "N" : tb001(7, 4) = "D" : tb001(7, 5) = "Q" : tb001(7, 6) = "K" : tb001(7, 7) = "B" : tb001(7, 8) = "4" : tb001(7, 9) = "U" : tb001(7, 10) = "6" : tb001(7, 11) = "L" : tb001(7, 12) = "2" : tb001(7, 13) = "R" : tb001(7, 14) = "W" : tb001(7, 15) = "3" : tb001(7, 16) = "A"
            tb001(8, 0) = "J" : tb001(8, 1) = "A" : tb001(8, 2) = "I" : tb001(8, 3) = "O" : tb001(8, 4) = "5" : tb001(8, 5) = "X" : tb001(8, 6) = "0" : tb001(8, 7) = "V" : tb001(8, 8) = "P" : tb001(8, 9) = "L" : tb001(8, 10) = "9" : tb001(8, 11) = "F" : tb001(8, 12) = "1" : tb001(8, 13) = "M" : tb001(8, 14) = "T" : tb001(8, 15) = "U" : tb001(8, 16) = "E"
            tb001(9, 0) = "S" : tb001(9, 1) = "M" : tb001(9, 2) = "N" : tb001(9, 3) = "Q" : tb001(9, 4) = "A" : tb001(9, 5) = "Z" : tb001(9, 6) = "L" : tb001(9, 7) = "4" : tb001(9, 8) = "O" : tb001(9, 9) = "8" : tb001(9, 10) = "C" : tb001(9, 11) = "J" : tb001(9, 12) = "0" : tb001(9, 13) = "Y" : tb001(9, 14) = "P" : tb001(9, 15) = "T" : tb001(9, 16) = "B"
            tb001(10, 0) = "N" : tb001(10, 1) = "B" : tb001(10, 2) = "A" : tb001(10, 3) = "Z" : tb001(10, 4) = "V" : tb001(10, 5) = "Y" : tb001(10, 6) = "X" : tb001(10, 7) = "S" : tb001(10, 8) = "5" : tb001(10, 9) = "J" : tb001(10, 10) = "T" : tb001(10, 11) = "G" : tb001(10, 12) = "E" : tb001(10, 13) = "9" : tb001(10, 14) = "I" : tb001(10, 15) = "6" : tb001(10, 16) = "1"
            tb001(11, 0) = "K" : tb001(11, 1) = "H" : tb001(11, 2) = "M" : tb001(11, 3) = "R" : tb001(11, 4) = "P" : tb001(11, 5) = "6" : tb001(11, 6) = "4" : tb001(11, 7) = "U" : tb001(11, 8) = "F" : tb001(11, 9) = "3" : tb001(11, 10) = "V" : tb001(11, 11) = "N" : tb001(11, 12) = "A" : tb001(11, 13) = "L" : tb001(11, 14) = "8" : tb001(11, 15) = "Z" : tb001(11, 16) = "J"
            tb001(12, 0) = "O" : tb001(12, 1) = "C" : tb001(12, 2) = "T" : tb001(12, 3) = "H" : tb001(12, 4) = "7" : tb001(12, 5) = "W" : tb001(12, 6) = "6" : tb001(12, 7) = "G" : tb001(12, 8) = "Z" : tb001(12, 9) = "Q" : tb001(12, 10) = "1" : tb001(12, 11) = "5" : tb001(12, 12) = "K" : tb001(12, 13) = "0" : tb001(12, 14) = "L" : tb001(12, 15) = "2" : tb001(12, 16) = "3"
            tb001(13, 0) = "P" : tb001(13, 1) = "J" : tb001(13, 2) = "V" : tb001(13, 3) = "4" : tb001(13, 4) = "Z" : tb001(13, 5) = "9" : tb001(13, 6) = "N" : tb001(13, 7) = "Q" : tb001(13, 8) = "1" : tb001(13, 9) = "Y" : tb001(13, 10) = "O" : tb001(13, 11) = "X" : tb001(13, 12) = "5" : tb001(13, 13) = "6" : tb001(13, 14) = "R" : tb001(13, 15) = "G" : tb001(13, 16) = "M"
            tb001(14, 0) = "A" : tb001(14, 1) = "N" : tb001(14, 2) = "P" : tb001(14, 3) = "1" : tb001(14, 4) = "4" : tb001(14, 5) = "B" : tb001(14, 6) = "L" : tb001(14, 7) = "M" : tb001(14, 8) = "R" : tb001(14, 9) = "S" : tb001(14, 10) = "5" : tb001(14, 11) = "Z" : tb001(14, 12) = "U" : tb001(14, 13) = "O" : tb001(14, 14) = "X" : tb001(14, 15) = "E" : tb001(14, 16) = "T"
            tb001(15, 0) = "D" : tb001(15, 1) = "U" : tb001(15, 2) = "B" : tb001(15, 3) = "Y" : tb001(15, 4) = "V" : tb001(15, 5) = "T" : tb001(15, 6) = "I" : tb001(15, 7) = "6" : tb001(15, 8) = "A" : tb001(15, 9) = "Z" : tb001(15, 10) = "2" : tb001(15, 11) = "7" : tb001(15, 12) = "X" : tb001(15, 13) = "3" : tb001(15, 14) = "4" : tb001(15, 15) = "9" : tb001(15, 16) = "L"
            tb001(16, 0) = "I" : tb001(16, 1) = "V" : tb001(16, 2) = "K" : tb001(16, 3) = "L" : tb001(16, 4) = "3" : tb001(16, 5) = "M" : tb001(16, 6) = "P" : tb001(16, 7) = "C" : tb001(16, 8) = "F" : tb001(16, 9) = "W" : tb001(16, 10) = "0" : tb001(16, 11) = "2" : tb001(16, 12) = "B" : tb001(16, 13) = "5" : tb001(16, 14) = "Q" : tb001(16, 15) = "N" : tb001(16, 16) = "S"
            ' Forward mapping. It needs exactly positions 1 to 15, and digit values 0 to 9 keep
            ' every index within 0 to 16. It returns Nothing, so UserKey is just the letter, when
            ' the upper bound differs or the mode is not 6 to 9.
            If type = "" Then
                If UBound(UIT) = 15 Then
                    Select Case mode
                        ' Mode 6 reads row = position and column = digit; mode 7 swaps them; modes
                        ' 8 and 9 do the same while counting down from 16. For example, mode 6
                        ' with position 1 and digit 3 reads tb001(1, 3).
                        Case 6
                            ReDim rr_Char(UBound(UIT))
                            For i As Integer = 1 To UBound(UIT)

                                rr_Char(i) = tb001(i, UIT(i))

                            Next
                        Case 7
                            ReDim rr_Char(UBound(UIT))
                            For i As Integer = 1 To UBound(UIT)

                                rr_Char(i) = tb001(UIT(i), i)

                            Next

                        Case 8
                            ReDim rr_Char(UBound(UIT))
                            For i As Integer = 1 To UBound(UIT)

                                rr_Char(i) = tb001(16 - i, 16 - UIT(i))

                            Next

                        Case 9
                            ReDim rr_Char(UBound(UIT))
                            For i As Integer = 1 To UBound(UIT)

                                rr_Char(i) = tb001(16 - UIT(i), 16 - i)

                            Next

                    End Select
                End If
            Else
                ' Inverse lookup for a non-empty type. For each character, counted from 0, it
                ' finds the digit that would produce it in that mode and collects the digits; the
                ' first matching column wins.
                Select Case mode
                    Case 6
                        ReDim rr_Char(UBound(UIT))
                        For i As Integer = 0 To UBound(UIT)
                            For j As Integer = 0 To 16
                                If tb001(i, j) = UIT(i) Then
                                    rr_Char(i) = j
                                    Exit For
                                End If
                            Next
                        Next
                    Case 7
                        ReDim rr_Char(UBound(UIT))
                        For i As Integer = 0 To UBound(UIT)
                            For j As Integer = 0 To 15
                                If tb001(j, i) = UIT(i) Then
                                    rr_Char(i) = j
                                    Exit For
                                End If
                            Next
                        Next

                    Case 8
                        ReDim rr_Char(UBound(UIT))
                        For i As Integer = 0 To UBound(UIT)
                            For j As Integer = 0 To 16
                                If tb001(16 - i, j) = UIT(i) Then
                                    rr_Char(i) = 16 - j
                                    Exit For
                                End If
                            Next
                        Next

                    Case 9
                        ReDim rr_Char(UBound(UIT))
                        For i As Integer = 0 To UBound(UIT)
                            For j As Integer = 0 To 16
                                If tb001(16 - j, 16 - i) = UIT(i) Then
                                    rr_Char(i) = j
                                    Exit For
                                End If
                            Next
                        Next
                End Select
            End If
            ' In the forward case rr_Char(0) stays Nothing and adds nothing to the concatenated
            ' string.
            If Not rr_Char Is Nothing Then
                For i As Integer = 0 To UBound(rr_Char)
                    GetKey = GetKey & rr_Char(i)
                Next
            End If
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Create array having alphabetical value
    ''' </summary>
    Private Sub LoadArray()
        Dim intAr() As Integer
        ' There are 36 entries: GenerateActivationKey uses indexes 0 to 25 for A to Z and 26 to 35
        ' for 0 to 9, and each value from 1 to 36 appears exactly once.
        ReDim intAr(35)
        intAr(0) = 8 : intAr(1) = 16 : intAr(2) = 26 : intAr(3) = 7 : intAr(4) = 33 : intAr(5) = 9 : intAr(6) = 25 : intAr(7) = 1 : intAr(8) = 17
        intAr(9) = 32 : intAr(10) = 6 : intAr(11) = 15 : intAr(12) = 36 : intAr(13) = 10 : intAr(14) = 24 : intAr(15) = 3 : intAr(16) = 27 : intAr(17) = 18
        intAr(18) = 11 : intAr(19) = 22 : intAr(20) = 31 : intAr(21) = 14 : intAr(22) = 23 : intAr(23) = 34 : intAr(24) = 19 : intAr(25) = 28 : intAr(26) = 12
        intAr(27) = 2 : intAr(28) = 35 : intAr(29) = 29 : intAr(30) = 20 : intAr(31) = 5 : intAr(32) = 21 : intAr(33) = 13 : intAr(34) = 30 : intAr(35) = 4
        ArrAlpha = intAr
    End Sub
    ''' <summary>
    ''' Get Key value from Serial key
    ''' </summary>
    ''' <param name="pSerialKey">TimeStamp key</param>
    ''' <param name="PTimeStamp">Timestamp hash</param>
    Private Sub getKeyValueFromSerialKey(ByVal pSerialKey As String, ByVal PTimeStamp As String)
        Try
            Dim str As String = ""
            Dim m As String()
            Dim sKeys(7) As String
            Dim pCalcHashStr(7) As String
            Dim mArrStr(7) As String
            ' pSerialKey is the UserKey. The code of its first letter decides how characters 2 to
            ' 16 split into seven groups, followed by a fixed eighth group. The timestamp is split
            ' into seven matching groups, and its eighth group stays Nothing.
            Dim keyByte As Integer = Asc(Mid(pSerialKey, 1, 1))
            ' For example, a UserKey starting with "H" has code 72, whose second digit is 2, so
            ' the groups are 2, 2, 2, 2, 3, 2 and 2 characters long.
            Select Case Mid(keyByte, 2, 1)
                Case 0, 2, 5
                    sKeys(0) = Mid(pSerialKey, 2, 2)
                    sKeys(1) = Mid(pSerialKey, 4, 2)
                    sKeys(2) = Mid(pSerialKey, 6, 2)
                    sKeys(3) = Mid(pSerialKey, 8, 2)
                    sKeys(4) = Mid(pSerialKey, 10, 3)
                    sKeys(5) = Mid(pSerialKey, 13, 2)
                    sKeys(6) = Mid(pSerialKey, 15, 2)
                    sKeys(7) = "DI"


                    pCalcHashStr(0) = Mid(PTimeStamp, 1, 2)
                    pCalcHashStr(1) = Mid(PTimeStamp, 3, 2)
                    pCalcHashStr(2) = Mid(PTimeStamp, 5, 2)
                    pCalcHashStr(3) = Mid(PTimeStamp, 7, 2)
                    pCalcHashStr(4) = Mid(PTimeStamp, 9, 2)
                    pCalcHashStr(5) = Mid(PTimeStamp, 12, 2)
                    pCalcHashStr(6) = Mid(PTimeStamp, 14, 2)

                Case 1, 3

                    sKeys(0) = Mid(pSerialKey, 2, 2)
                    sKeys(1) = Mid(pSerialKey, 4, 2)
                    sKeys(2) = Mid(pSerialKey, 6, 3)
                    sKeys(3) = Mid(pSerialKey, 9, 2)
                    sKeys(4) = Mid(pSerialKey, 11, 2)
                    sKeys(5) = Mid(pSerialKey, 13, 2)
                    sKeys(6) = Mid(pSerialKey, 15, 2)
                    sKeys(7) = "ME"

                    pCalcHashStr(0) = Mid(PTimeStamp, 1, 2)
                    pCalcHashStr(1) = Mid(PTimeStamp, 3, 2)
                    pCalcHashStr(2) = Mid(PTimeStamp, 5, 2)
                    pCalcHashStr(3) = Mid(PTimeStamp, 8, 2)
                    pCalcHashStr(4) = Mid(PTimeStamp, 10, 2)
                    pCalcHashStr(5) = Mid(PTimeStamp, 12, 2)
                    pCalcHashStr(6) = Mid(PTimeStamp, 14, 2)
                Case 4
                    sKeys(0) = Mid(pSerialKey, 2, 2)
                    sKeys(1) = Mid(pSerialKey, 4, 2)
                    sKeys(2) = Mid(pSerialKey, 6, 2)
                    sKeys(3) = Mid(pSerialKey, 8, 2)
                    sKeys(4) = Mid(pSerialKey, 10, 2)
                    sKeys(5) = Mid(pSerialKey, 12, 3)
                    sKeys(6) = Mid(pSerialKey, 15, 2)
                    sKeys(7) = "NS"

                    pCalcHashStr(0) = Mid(PTimeStamp, 1, 2)
                    pCalcHashStr(1) = Mid(PTimeStamp, 3, 2)
                    pCalcHashStr(2) = Mid(PTimeStamp, 5, 2)
                    pCalcHashStr(3) = Mid(PTimeStamp, 7, 2)
                    pCalcHashStr(4) = Mid(PTimeStamp, 9, 2)
                    pCalcHashStr(5) = Mid(PTimeStamp, 11, 3)
                    pCalcHashStr(6) = Mid(PTimeStamp, 14, 2)
                Case 6, 8, 9
                    sKeys(0) = Mid(pSerialKey, 2, 2)
                    sKeys(1) = Mid(pSerialKey, 4, 3)
                    sKeys(2) = Mid(pSerialKey, 7, 2)
                    sKeys(3) = Mid(pSerialKey, 9, 2)
                    sKeys(4) = Mid(pSerialKey, 11, 2)
                    sKeys(5) = Mid(pSerialKey, 13, 2)
                    sKeys(6) = Mid(pSerialKey, 15, 2)
                    sKeys(7) = "IO"

                    pCalcHashStr(0) = Mid(PTimeStamp, 1, 2)
                    pCalcHashStr(1) = Mid(PTimeStamp, 3, 3)
                    pCalcHashStr(2) = Mid(PTimeStamp, 6, 2)
                    pCalcHashStr(3) = Mid(PTimeStamp, 8, 2)
                    pCalcHashStr(4) = Mid(PTimeStamp, 10, 2)
                    pCalcHashStr(5) = Mid(PTimeStamp, 12, 3)
                    pCalcHashStr(6) = Mid(PTimeStamp, 14, 2)
                Case 7
                    sKeys(0) = Mid(pSerialKey, 2, 3)
                    sKeys(1) = Mid(pSerialKey, 5, 2)
                    sKeys(2) = Mid(pSerialKey, 7, 2)
                    sKeys(3) = Mid(pSerialKey, 9, 2)
                    sKeys(4) = Mid(pSerialKey, 11, 2)
                    sKeys(5) = Mid(pSerialKey, 13, 2)
                    sKeys(6) = Mid(pSerialKey, 15, 2)
                    sKeys(7) = "N"

                    pCalcHashStr(0) = Mid(PTimeStamp, 1, 3)
                    pCalcHashStr(1) = Mid(PTimeStamp, 4, 2)
                    pCalcHashStr(2) = Mid(PTimeStamp, 6, 2)
                    pCalcHashStr(3) = Mid(PTimeStamp, 8, 2)
                    pCalcHashStr(4) = Mid(PTimeStamp, 10, 2)
                    pCalcHashStr(5) = Mid(PTimeStamp, 12, 3)
                    pCalcHashStr(6) = Mid(PTimeStamp, 14, 2)
            End Select
            ' Each group yields a hex value of at least two digits. Per character the sum is at
            ' most 36 + 9, so even three-character groups stay below 256, and str ends up 16 hex
            ' digits long.
            For i As Integer = 0 To 7

                mArrStr(i) = GenerateActivationKey(sKeys(i), pCalcHashStr(i))
                str = str & mArrStr(i)
            Next
            ' m gets one extra slot that stays Nothing and is skipped below.
            ReDim m(str.Length)
            For i As Integer = 0 To str.Length - 1
                m(i) = Mid(str, i + 1, 1)
            Next
            Dim aa(UBound(m)) As String
            For i As Integer = 0 To UBound(m)
                If Not m(i) Is Nothing Then
                    ' The hex digit at position i selects column 0 to 15 in row i of tb001, so
                    ' GetKey must already have filled the table. Positions 0 to 15 stay within its
                    ' 17 rows.
                    aa(i) = tb001(i, Long.Parse(m(i), System.Globalization.NumberStyles.HexNumber))
                End If
            Next
            Dim keystr As String = ""
            For i As Integer = 0 To UBound(aa)
                If Not aa(i) Is Nothing Then
                    keystr = keystr & aa(i)
                End If
            Next
            ' Normally 16 characters. KeyWrite saves it as record 129, and its hash decides the
            ' registered state.
            key = keystr
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Get Key Value from Timestamp
    ''' </summary>
    ''' <param name="pStr1">Hash</param>
    ''' <param name="pTimeStamp">Timestamp</param>
    ''' <returns>String(Activation key)</returns>
    Private Function GenerateActivationKey(ByVal pStr1 As String, ByVal pTimeStamp As String) As String
        GenerateActivationKey = ""
        Try
            Dim minStr, hexD As String
            Dim intNo, nis_part As Integer
            nis_part = 0
            ' Sums, for each character, its ArrAlpha value plus the digit at the same position of
            ' the timestamp group, using 0 when that digit is missing. For example, "B3" with
            ' "12": ArrAlpha(1) = 16 plus 1, and ArrAlpha(29) = 29 plus 2, total 48, hex "30".
            For i As Integer = 1 To Len(pStr1)
                ' Codes below 65 are indexed as digits (26 to 35) and the rest as letters (0 to
                ' 25). An index outside the array throws, and the function returns "".
                If Asc(Mid(pStr1, i, 1)) < 65 Then
                    nis_part = nis_part + ArrAlpha(Asc(Mid(pStr1, i, 1)) - 48 + 26)
                Else
                    nis_part = nis_part + ArrAlpha(Asc(Mid(pStr1, i, 1)) - 65)
                End If
                nis_part = nis_part + (Val(Mid(pTimeStamp, i, 1)))
            Next i
            hexD = Hex(nis_part)

            ' Pads a single hex digit, so 11 becomes "B" and then "0B"; this keeps every group at
            ' two digits.
            If Len(Trim(hexD)) < 2 Then
                hexD = getString("0", 2 - Len(hexD)) & Trim(hexD)
            End If
            GenerateActivationKey = hexD
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Save product hashes and the separator from key
    ''' </summary>
    ''' <returns>Boolean(True/False)</returns>
    Private Function KeyWrite() As Boolean
        Dim rs As Integer
        Dim str As Boolean
        Dim str1 As String
        Dim fs As System.IO.FileStream
        Dim sData As String
        Dim testContents As String = ""
        Dim x As Integer
        Dim rsdata As String()
        Try
            ' Creates an empty file first so that GetFileContents has something to read.
            If System.IO.File.Exists(Application.UserAppDataPath.Substring(0, 3) & My.Resources.StreamPath) = False Then

                fs = System.IO.File.Create(Application.UserAppDataPath.Substring(0, 3) & My.Resources.StreamPath)
                fs.Close()
            End If
            ' GetFileContents never sets ErrInfo, so testContents stays "" and the five real
            ' records are always placed.
            str1 = GetFileContents(Application.UserAppDataPath.Substring(0, 3) & My.Resources.StreamPath, testContents)

            ReDim rsdata(125)

            ' Records 0 to 125 are filler strings built from "DIM" and Rnd values; only their
            ' hashes and ciphertexts reach the file.
            For x = 0 To UBound(rsdata)
                rsdata(x) = "DIM" & Rnd(100) & Rnd(100) & "DIM" & Rnd(100) & Rnd(100) & "DIM" & Rnd(100)
            Next x

            If testContents = "" Then

                ' Records 126 to 130 follow a fixed order: HddKey, UserKey, ts, key, ts_old.
                ' Readers find them only through their line positions in the written file.
                ReDim Preserve rsdata(UBound(rsdata) + 5)
                rsdata(126) = HddKey
                rsdata(127) = UserKey
                rsdata(128) = ts
                rsdata(129) = key
                rsdata(130) = ts_old
            Else
                KeyWrite = False
            End If
            ' Adds 25 more filler records, 131 to 155, for 156 records in total.
            ReDim Preserve rsdata(UBound(rsdata) + 25)
            For x = 131 To UBound(rsdata)
                rsdata(x) = Rnd(100) & "DIM" & Rnd(100) & Rnd(100) & "DIM" & Rnd(100) & Rnd(100) & "DIM" & Rnd(100)
            Next x
            ' Overwrites the file completely. KeyWrite reports True as soon as this call returns,
            ' whatever it returned.
            str = SaveTextToFile(rsdata, Application.UserAppDataPath.Substring(0, 3) & My.Resources.StreamPath, testContents)

            KeyWrite = True
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Saves a given string to a file.
    ''' </summary>
    ''' <param name="strData">Object(Data to be saved)</param>
    ''' <param name="FullPath">string(Path and Filename)</param>
    ''' <param name="ErrInfo">Optional string(Error Details)</param>
    ''' <returns>Boolean(True/False)</returns>
    Public Function SaveTextToFile(ByVal strData As Object, ByVal FullPath As String, Optional ByVal ErrInfo As String = "") As Boolean
        Dim bAns As Boolean = False
        Dim objReader As IO.StreamWriter = Nothing
        Dim encrp128 As String = ""
        Dim genHash, b64Cryp As String
        Dim byts As Byte()
        Dim md5 As New System.Security.Cryptography.MD5CryptoServiceProvider
        Dim hshvalue As Byte()
        Try
            ' The StreamWriter replaces any existing content. Each record is written through its
            ' Base64 MD5 hash, never as the raw text.
            objReader = New IO.StreamWriter(FullPath)
            For i As Integer = 0 To strData.length - 1

                byts = System.Text.Encoding.UTF8.GetBytes(strData(i))
                hshvalue = md5.ComputeHash(byts)
                genHash = Convert.ToBase64String(hshvalue)

                ' Records 126 to 130 start with "!" and end their hash with "¿" instead of "==",
                ' the markers the readers search for. The ciphertext after it uses "ç" in place of
                ' "=", so it never contains either marker.
                If i > 125 And i < 131 Then
                    b64Cryp = "!" & genHash.Replace("==", "¿") & EncryptString128Bit(genHash, ts).Replace("=", "ç")
                    objReader.Write(b64Cryp)

                ElseIf i Mod 3 <> 0 Then
                    ' An index that is not a multiple of 3 writes the hash followed by its
                    ' ciphertext under UserKey, with "é" in place of "=".
                    objReader.Write(genHash & EncryptString128Bit(genHash, UserKey).Replace("=", "é"))

                ElseIf i Mod 2 <> 0 Then
                    ' An odd multiple of 3 writes only the ciphertext under ts.
                    objReader.Write(EncryptString128Bit(genHash, ts).Replace("=", "ç"))

                ElseIf i > 50 And i < 65 Then
                    ' Indexes 54 and 60 write an empty line here, and another line break follows
                    ' at the check below, so each of them adds an extra line.
                    objReader.WriteLine()
                Else
                    ' Other even multiples of 3 write the bare hash, with its "=" characters
                    ' replaced by the text of a character code.
                    objReader.Write(genHash.Replace("=", Asc(Rnd(-129))))
                End If
                If i Mod 2 = 0 Then objReader.WriteLine()
            Next
            objReader.Close()
            bAns = True
        Catch Ex As Exception
            ' On failure the partly written file is closed and False is returned.
            If objReader IsNot Nothing Then objReader.Close()
        End Try
        SaveTextToFile = bAns
    End Function
    ''' <summary>
    ''' Encrypt a given String with the Key
    ''' </summary>
    ''' <param name="vstrTextToBeEncrypted">String(String to be Encrypted)</param>
    ''' <param name="vstrEncryptionKey">String(Encrypt Key)</param>
    ''' <returns>String(Encrypted String)</returns>
    Public Function EncryptString128Bit(ByVal vstrTextToBeEncrypted As String, ByVal vstrEncryptionKey As String) As String
        EncryptString128Bit = ""
        Dim byKey() As Byte

        Dim IV() As Byte = {&H79, &HF1, &HA, &H1, &H84, &H4A, &HB, &H27, &HFF, &H5B, _
         &H2D, &H4E, &HE, &HD3, &H16, &H3E}

        Dim inputByteArray() As Byte
        Dim i As Integer
        Dim i2 As Integer
        Dim msEncrypt As New System.IO.MemoryStream
        ' Despite its name, byKey holds the plaintext bytes, not the key.
        byKey = System.Text.Encoding.ASCII.GetBytes(vstrTextToBeEncrypted.ToCharArray)
        ' The passphrase is padded with "X" or cut to 32 ASCII characters, giving a 256-bit key; a
        ' 17-character ts gets 15 "X" characters.
        If Len(vstrEncryptionKey) < 32 Then
            i = Len(vstrEncryptionKey)
            i2 = 32 - i
            vstrEncryptionKey = vstrEncryptionKey & StrDup(i2, "X")
        Else
            vstrEncryptionKey = Left(vstrEncryptionKey, 32)
        End If
        Dim key() As Byte = System.Text.Encoding.ASCII.GetBytes(vstrEncryptionKey.ToCharArray)
        ' RijndaelManaged defaults to a 128-bit block, CBC mode and PKCS7 padding. With the fixed
        ' IV, the same text and key always give the same output.
        Dim rijAlg As New System.Security.Cryptography.RijndaelManaged
        Try
            Dim csEncrypt As New System.Security.Cryptography.CryptoStream(msEncrypt, rijAlg.CreateEncryptor(key, IV), System.Security.Cryptography.CryptoStreamMode.Write)


            ' A 24-character hash is 24 bytes, padded to 32 bytes, which Base64-encodes to 44
            ' characters ending in one "=". That is the character SaveTextToFile replaces.
            csEncrypt.Write(byKey, 0, byKey.Length)
            csEncrypt.FlushFinalBlock()
            inputByteArray = msEncrypt.ToArray()
            msEncrypt.Close()
            csEncrypt.Close()
            ' Any exception leaves the default empty string as the result.
            Return System.Convert.ToBase64String(inputByteArray)
        Catch ex As Exception

        End Try
    End Function
End Class

' Builds two formatted identifier strings for licensing, rebuilds an RSA key from tagged text,
' checks RSA PKCS#1 signatures, reads whole files into memory, and forwards many one-line calls to
' helpers elsewhere in this partial class. BuildMachineKey and BuildHardwareFingerprint share one
' pipeline. Each takes seed text, adds the optional ProductLabel prefix, normalizes it and encodes
' it to bytes. It then formats the first 16 bytes, wraps the result and inserts four separators.
' Every stage is written back into a shared field, which ends up holding the final string.
' ImportPublicKey produces the RSA object that VerifySignature2 consumes, and VerifySignature2
' passes that key to ClearKey after checking one signature.
Imports Duplicate_Finder_2009
Imports System.IO
Imports System.Security.Cryptography

Namespace Global.Cryptography
Partial Friend Class LicenseManager
    Private _formatVersion As UInteger = 1
    ''' <summary>
    ''' Optional prefix read by both builders. It is only prepended when its length is above zero,
    ''' so Nothing or an empty value leaves the seed unchanged. Set it before calling either
    ''' builder.
    ''' </summary>
    Friend Shared ProductLabel As String
    ''' <summary>
    ''' Working buffer and final result of BuildMachineKey. Every call overwrites it from scratch,
    ''' so it only reflects the most recent build.
    ''' </summary>
    Friend Shared MachineKey As String
    ''' <summary>
    ''' Working buffer and final result of BuildHardwareFingerprint. Like MachineKey, it is reset at
    ''' the start of every build.
    ''' </summary>
    Friend Shared HardwareFingerprint As String

    ''' <summary>
    ''' Returns the same string it leaves in MachineKey. The seed comes from a decrypted constant
    ''' rather than from hardware, so the result depends only on that constant and ProductLabel.
    ''' </summary>
    Friend Shared Function BuildMachineKey() As String
        ' Called for its effect before the seed is read. The value it returns is discarded.
        GetDefaultStore()
        MachineKey = Licensing.ModuleLoader.DecryptString(57098)
        ' The label goes in front of the seed, so two different labels yield different byte
        ' sequences and therefore different keys.
        If GetLength(ProductLabel) > 0 Then MachineKey = String.Concat(ProductLabel, MachineKey)
        MachineKey = DirectCast(NormalizeText(MachineKey), String)
        ' The encoded bytes must number at least 16, or the loop below throws
        ' IndexOutOfRangeException.
        Dim bytes As Byte() = DirectCast(EncodeText(GetUnicodeEncoding2(), MachineKey), Byte())
        ' MachineKey is emptied here so the loop can reuse it as the accumulator for the formatted
        ' bytes.
        MachineKey = ""
        ' Only bytes 0 through 15 are used. Any further bytes of the encoded text have no effect
        ' on the key.
        For index As Integer = 0 To 15
            MachineKey = DirectCast(Concatenate(MachineKey, bytes(index).ToString(Licensing.ModuleLoader.DecryptString(57182))), String)
        Next
        ' Wraps the 16 formatted bytes in a decrypted prefix and suffix before the separators go
        ' in.
        MachineKey = String.Concat(Licensing.ModuleLoader.DecryptString(57190), MachineKey, Licensing.ModuleLoader.DecryptString(57196))
        ' The four insertions run in order, and each index is measured in the string as already
        ' lengthened by the previous insertions. Reordering them or changing one index shifts
        ' where every later separator lands.
        MachineKey = DirectCast(InsertText(MachineKey, 9, Licensing.ModuleLoader.DecryptString(57202)), String)
        MachineKey = DirectCast(InsertText(MachineKey, 14, Licensing.ModuleLoader.DecryptString(57208)), String)
        MachineKey = DirectCast(InsertText(MachineKey, 19, Licensing.ModuleLoader.DecryptString(57214)), String)
        MachineKey = DirectCast(InsertText(MachineKey, 24, Licensing.ModuleLoader.DecryptString(57220)), String)
        Return MachineKey
    End Function

    ''' <summary>
    ''' Same pipeline as BuildMachineKey, but the seed is a hardware-derived value from
    ''' ComputeMd5Fingerprint with all six inputs enabled. The decrypted constant comes after it
    ''' instead of being the seed.
    ''' </summary>
    Friend Shared Function BuildHardwareFingerprint() As String
        HardwareFingerprint = ""
        Try
            ' Any exception from the fingerprint helper is swallowed and the seed becomes empty.
            ' The method then still returns a well-formed string built from the suffix and label
            ' alone.
            HardwareFingerprint = ComputeMd5Fingerprint(True, True, True, True, True, True)
        Catch
            HardwareFingerprint = ""
        End Try
        ' Appending the decrypted constant keeps the text non-empty even when fingerprinting
        ' failed, which helps meet the 16-byte requirement below.
        HardwareFingerprint = DirectCast(Concatenate(HardwareFingerprint, Licensing.ModuleLoader.DecryptString(57226)), String)
        If GetLength(ProductLabel) > 0 Then HardwareFingerprint = DirectCast(Concatenate(ProductLabel, HardwareFingerprint), String)
        HardwareFingerprint = DirectCast(NormalizeText(HardwareFingerprint), String)
        ' The cast shows that GetUnicodeEncoding2 returns a System.Text.Encoding. Here GetBytes is
        ' called on it directly, where BuildMachineKey goes through EncodeText.
        Dim bytes As Byte() = DirectCast(GetUnicodeEncoding2(), System.Text.Encoding).GetBytes(HardwareFingerprint)
        HardwareFingerprint = ""
        ' As in BuildMachineKey, exactly 16 bytes are formatted, and fewer than 16 encoded bytes
        ' throws.
        For index As Integer = 0 To 15
            HardwareFingerprint &= bytes(index).ToString(Licensing.ModuleLoader.DecryptString(57310))
        Next
        HardwareFingerprint = DirectCast(ConcatThree(Licensing.ModuleLoader.DecryptString(57318), HardwareFingerprint, Licensing.ModuleLoader.DecryptString(57324)), String)
        ' Indices 9, 14, 19 and 24 are applied in sequence on the growing string, matching the
        ' layout BuildMachineKey produces.
        HardwareFingerprint = DirectCast(InsertText(HardwareFingerprint, 9, Licensing.ModuleLoader.DecryptString(57330)), String)
        HardwareFingerprint = DirectCast(InsertText(HardwareFingerprint, 14, Licensing.ModuleLoader.DecryptString(57336)), String)
        HardwareFingerprint = DirectCast(InsertText(HardwareFingerprint, 19, Licensing.ModuleLoader.DecryptString(57342)), String)
        HardwareFingerprint = HardwareFingerprint.Insert(24, Licensing.ModuleLoader.DecryptString(57348))
        Return HardwareFingerprint
    End Function

    ''' <summary>
    ''' Returns 0 for any arguments. DynamicChecksum forwards here, so its callers also receive 0.
    ''' </summary>
    Friend Shared Function ComputeChecksum(ByVal first As String, ByVal second As String, ByVal third As String) As UInteger
        Return 0UI
    End Function

    ''' <summary>
    ''' Returns an empty string for any arguments.
    ''' </summary>
    Friend Shared Function CombineParts(ByVal first As String, ByVal second As String) As String
        Return ""
    End Function

    ''' <summary>
    ''' Builds an RSA object from tagged text such as the XML key form. Each key component is
    ''' located by its opening and closing tags and then Base64-decoded.
    ''' </summary>
    Friend Shared Function ImportPublicKey(ByVal xmlKey As String) As RSA
        Dim provider As RSA = New RSACryptoServiceProvider(0)
        ' Turning off persistence keeps the imported key out of the machine's key-container store.
        SetPersistKeyInCsp(DirectCast(provider, RSACryptoServiceProvider), False)
        Dim keyParams As RSAParameters
        ' Every RSAParameters field starts as Nothing, so any component whose tag is absent stays
        ' unset. With only the modulus and exponent present, a public-only key is imported.
        keyParams = Nothing
        ' The start is the index of the opening tag plus that tag's length. The length is the last
        ' index of the closing tag minus the opening tag's index minus the opening tag's length.
        ' Example: an opening tag of 9 characters at index 0 and a closing tag at 13 give start 9
        ' and length 13 - 0 - 9 = 4. Because LastIndexOf is used for the closing tag, a repeated
        ' tag would stretch the span across both occurrences.
        If IndexOfText(xmlKey, Licensing.ModuleLoader.DecryptString(57354)) >= 0 Then keyParams.Modulus = DirectCast(DecodeBase64(SubstringText(xmlKey, IndexOfText(xmlKey, Licensing.ModuleLoader.DecryptString(57376)) + Licensing.ModuleLoader.DecryptString(57398).Length, LastIndexOfText(xmlKey, Licensing.ModuleLoader.DecryptString(57420)) - IndexOfText(xmlKey, Licensing.ModuleLoader.DecryptString(57444)) - GetLength(Licensing.ModuleLoader.DecryptString(57466)))), Byte())
        If IndexOfText(xmlKey, Licensing.ModuleLoader.DecryptString(57488)) >= 0 Then keyParams.Exponent = DirectCast(DecodeBase64(SubstringText(xmlKey, IndexOfText(xmlKey, Licensing.ModuleLoader.DecryptString(57512)) + GetLength(Licensing.ModuleLoader.DecryptString(57536)), LastIndexOfText(xmlKey, Licensing.ModuleLoader.DecryptString(57560)) - IndexOfText(xmlKey, Licensing.ModuleLoader.DecryptString(57586)) - GetLength(Licensing.ModuleLoader.DecryptString(57610)))), Byte())
        If IndexOfText(xmlKey, Licensing.ModuleLoader.DecryptString(57634)) >= 0 Then keyParams.P = DirectCast(DecodeBase64(SubstringText(xmlKey, IndexOfText(xmlKey, Licensing.ModuleLoader.DecryptString(57644)) + GetLength(Licensing.ModuleLoader.DecryptString(57654)), LastIndexOfText(xmlKey, Licensing.ModuleLoader.DecryptString(57664)) - xmlKey.IndexOf(Licensing.ModuleLoader.DecryptString(57676)) - GetLength(Licensing.ModuleLoader.DecryptString(57686)))), Byte())
        If IndexOfText(xmlKey, Licensing.ModuleLoader.DecryptString(57696)) >= 0 Then keyParams.Q = DirectCast(DecodeBase64(SubstringText(xmlKey, IndexOfText(xmlKey, Licensing.ModuleLoader.DecryptString(57706)) + GetLength(Licensing.ModuleLoader.DecryptString(57716)), LastIndexOfText(xmlKey, Licensing.ModuleLoader.DecryptString(57726)) - IndexOfText(xmlKey, Licensing.ModuleLoader.DecryptString(57738)) - GetLength(Licensing.ModuleLoader.DecryptString(57748)))), Byte())
        ' Same extraction as the lines above, using Convert.FromBase64String directly. Text that
        ' is not valid Base64 throws FormatException.
        If IndexOfText(xmlKey, Licensing.ModuleLoader.DecryptString(57758)) >= 0 Then keyParams.DP = Convert.FromBase64String(DirectCast(SubstringText(xmlKey, IndexOfText(xmlKey, Licensing.ModuleLoader.DecryptString(57770)) + GetLength(Licensing.ModuleLoader.DecryptString(57782)), LastIndexOfText(xmlKey, Licensing.ModuleLoader.DecryptString(57794)) - IndexOfText(xmlKey, Licensing.ModuleLoader.DecryptString(57808)) - GetLength(Licensing.ModuleLoader.DecryptString(57820))), String))
        If IndexOfText(xmlKey, Licensing.ModuleLoader.DecryptString(57832)) >= 0 Then keyParams.DQ = DirectCast(DecodeBase64(SubstringText(xmlKey, IndexOfText(xmlKey, Licensing.ModuleLoader.DecryptString(57844)) + GetLength(Licensing.ModuleLoader.DecryptString(57856)), LastIndexOfText(xmlKey, Licensing.ModuleLoader.DecryptString(57868)) - IndexOfText(xmlKey, Licensing.ModuleLoader.DecryptString(57882)) - GetLength(Licensing.ModuleLoader.DecryptString(57894)))), Byte())
        If IndexOfText(xmlKey, Licensing.ModuleLoader.DecryptString(57906)) >= 0 Then keyParams.InverseQ = DirectCast(DecodeBase64(SubstringText(xmlKey, IndexOfText(xmlKey, Licensing.ModuleLoader.DecryptString(57930)) + GetLength(Licensing.ModuleLoader.DecryptString(57954)), LastIndexOfText(xmlKey, Licensing.ModuleLoader.DecryptString(57978)) - IndexOfText(xmlKey, Licensing.ModuleLoader.DecryptString(58004)) - GetLength(Licensing.ModuleLoader.DecryptString(58028)))), Byte())
        If IndexOfText(xmlKey, Licensing.ModuleLoader.DecryptString(58052)) >= 0 Then keyParams.D = Convert.FromBase64String(DirectCast(SubstringText(xmlKey, xmlKey.IndexOf(Licensing.ModuleLoader.DecryptString(58062)) + GetLength(Licensing.ModuleLoader.DecryptString(58072)), LastIndexOfText(xmlKey, Licensing.ModuleLoader.DecryptString(58082)) - IndexOfText(xmlKey, Licensing.ModuleLoader.DecryptString(58094)) - GetLength(Licensing.ModuleLoader.DecryptString(58104))), String))
        ' Importing happens only after all eight components are gathered, so the key parameters
        ' are set in a single step.
        ImportKeyParameters(provider, keyParams)
        Return provider
    End Function

    ''' <summary>
    ''' Hashes the data with an algorithm created by name and verifies the PKCS#1 signature over
    ''' that hash. It returns False instead of throwing on any failure, including a key that is not
    ''' an RSACryptoServiceProvider.
    ''' </summary>
    Friend Shared Function VerifySignature2(ByVal key As RSA, ByVal data As Byte(), ByVal signature As Byte()) As Boolean
        Try
            Dim hasher As HashAlgorithm = DirectCast(CreateHashAlgorithm(Licensing.ModuleLoader.DecryptString(58114)), HashAlgorithm)
            ' The hasher is initialized before use, so it starts from a fresh state.
            InitializeHash(hasher)
            Dim hash As Byte() = DirectCast(ComputeHash2(hasher, data), Byte())
            Dim deformatter As New RSAPKCS1SignatureDeformatter(DirectCast(key, AsymmetricAlgorithm))
            SetHashAlgorithmName(deformatter, Licensing.ModuleLoader.DecryptString(58124))
            Dim result As Boolean = VerifySignatureCore(deformatter, hash, signature)
            Try
                ' The key goes to ClearKey after a result is obtained, and any error from ClearKey
                ' is ignored, so the verification result is still returned.
                ClearKey(DirectCast(key, RSACryptoServiceProvider))
            Catch
            End Try
            Return result
        Catch
            Try
                ' ClearKey is also called on the failure path, so the key is handed to ClearKey
                ' whichever way verification ends.
                ClearKey(DirectCast(key, RSACryptoServiceProvider))
            Catch
            End Try
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reads the whole file into one array sized from the stream length. Other processes may read
    ''' the file at the same time but may not write to it.
    ''' </summary>
    Friend Shared Function ReadFileBytes(ByVal path As String) As Byte()
        Dim buffer As Byte()
        Dim stream As New FileStream(path, FileMode.Open, FileAccess.Read, FileShare.Read)
        Try
            Dim offset As Integer = 0
            Dim length As Long = GetStreamLengthCore(stream)
            ' CInt throws OverflowException for files longer than Integer.MaxValue bytes, so only
            ' files under 2 GiB can be read.
            Dim remaining As Integer = CInt(length)
            ' For an empty file, remaining is 0, which creates a zero-length array, and the loop
            ' below is skipped.
            buffer = New Byte(remaining - 1) {}
            Dim read As Integer
            ' Reads may return fewer bytes than asked, so the loop advances offset and shrinks
            ' remaining by each actual count until the buffer is full.
            Do While remaining > 0
                read = ReadStreamBlock(stream, buffer, offset, remaining)
                offset += read
                remaining -= read
            Loop
        Finally
            ' The Finally block closes the stream even when a read throws. The buffer is returned
            ' only when the reads complete.
            If stream IsNot Nothing Then CloseStream(stream)
        End Try
        Return buffer
    End Function

    ''' <summary>
    ''' Retournera toujours true.
    ''' </summary>
    Friend Shared Function IsEnabled2() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Retournera toujours false.
    ''' </summary>
    Friend Shared Function IsDisabled() As Boolean
        Return False
    End Function

    Friend Shared Function Dereference(ByVal o As Object) As Object
        Return DereferenceCore(o)
    End Function

    Friend Shared Function DynamicAdd(ByVal left As Object, ByVal right As Object) As Object
        Return DynamicAddCore(left, right)
    End Function

    Friend Shared Function ResolveType(ByVal typeHandle As RuntimeTypeHandle) As Type
        Return Type.GetTypeFromHandle(typeHandle)
    End Function

    Friend Shared Function DynamicCompute(ByVal left As Object, ByVal right As Object) As Object
        ' Goes to ComputeHash2, the same helper VerifySignature2 uses to hash data.
        Return ComputeHash2(left, right)
    End Function

    Friend Shared Function GetBinaryReaderStream(ByVal o As Object) As Object
        ' Throws InvalidCastException unless the argument is a BinaryReader. The stream returned
        ' is the reader's underlying stream, so moving its position also changes where the reader
        ' reads next.
        Return DirectCast(o, BinaryReader).BaseStream
    End Function

    Friend Shared Sub SetStreamPosition(ByVal o As Object, ByVal value As Long)
        SetStreamPositionCore(o, value)
    End Sub

    Friend Shared Function GetStreamLength(ByVal o As Object) As Long
        Return GetStreamLengthCore(o)
    End Function

    Friend Shared Function CreateDynamicSite() As Object
        Return CreateDynamicSiteCore()
    End Function

    Friend Shared Function DynamicConcat(ByVal left As Object, ByVal right As Object) As Object
        Return Concatenate(left, right)
    End Function

    Friend Shared Function CheckEnvironment() As Boolean
        ' Returns whatever IsLegacyWindows reports about the running operating system.
        Return IsLegacyWindows()
    End Function

    Friend Shared Function DynamicInvoke(ByVal left As Object, ByVal right As Object, ByVal textCompare As Boolean) As Object
        Return DynamicInvokeCore(left, right, textCompare)
    End Function

    Friend Shared Function DynamicEquals(ByVal left As Object, ByVal right As Object) As Object
        Return DynamicEqualsCore(left, right)
    End Function

    Friend Shared Function DynamicMatch(ByVal left As Object, ByVal right As Object, ByVal third As Object, ByVal fourth As Object) As Boolean
        Return DynamicMatchCore(left, right, third, fourth)
    End Function

    Friend Shared Function DynamicNegate(ByVal value As Object) As Object
        ' Despite its name, this forwards to ResolveHandle.
        Return ResolveHandle(value)
    End Function

    Friend Shared Function DynamicLength(ByVal str As Object) As Integer
        Return GetLength(str)
    End Function

    Friend Shared Function DynamicIsTrue(ByVal str As Object) As Boolean
        Return DynamicIsTrueCore(str)
    End Function

    Friend Shared Function DynamicUnwrap(ByVal str As Object) As Object
        Return DynamicUnwrapCore(str)
    End Function

    Friend Shared Function DynamicGetMember(ByVal expression As Object, ByVal member As Object) As Object
        Return DynamicGetMemberCore(expression, member)
    End Function

    Friend Shared Function GetSpecialFolderPath2(ByVal folder As Environment.SpecialFolder) As Object
        Return GetSpecialFolderPathCore(folder)
    End Function

    Friend Shared Function ConcatThree(ByVal first As Object, ByVal second As Object, ByVal third As Object) As Object
        ' Each argument must be a String or Nothing, or DirectCast throws. String.Concat treats
        ' Nothing as empty, so ConcatThree(Nothing, "ab", "c") returns "abc".
        Return String.Concat(DirectCast(first, String), DirectCast(second, String), DirectCast(third, String))
    End Function

    Friend Shared Function GetEncodingKey() As Object
        ' Returns the same encoding object that the builders use to turn text into bytes.
        Return GetUnicodeEncoding2()
    End Function

    Friend Shared Function DynamicSlice(ByVal first As Object, ByVal second As Object, ByVal third As Integer, ByVal fourth As Integer) As Object
        Return DynamicSliceCore(first, second, third, fourth)
    End Function

    Friend Shared Function DynamicCount() As Integer
        Return DynamicCountCore()
    End Function

    Friend Shared Function DynamicIndex(ByVal first As Object, ByVal second As Object) As Object
        Return DynamicIndexCore(first, second)
    End Function

    Friend Shared Function DynamicStore(ByVal first As Object, ByVal second As Object, ByVal third As Object) As Object
        Return DynamicStoreCore(first, second, third)
    End Function

    Friend Shared Sub SetRegistryValue(ByVal key As Object, ByVal name As Object, ByVal value As Object)
        ' The registry key must be opened for writing, or RegistryKey.SetValue throws
        ' UnauthorizedAccessException. The value's type decides which registry value kind is
        ' stored.
        DirectCast(key, Microsoft.Win32.RegistryKey).SetValue(DirectCast(name, String), value)
    End Sub

    Friend Shared Sub DisposeObject2(ByVal target As Object)
        ' Same target as DynamicDispose. Both pass the object to DisposeObjectCore.
        DisposeObjectCore(target)
    End Sub

    Friend Shared Function DynamicChecksum(ByVal first As Object, ByVal second As Object, ByVal third As Object) As UInteger
        ' Goes to ComputeChecksum, so it always returns 0.
        Return ComputeChecksum(first, second, third)
    End Function

    Friend Shared Function DynamicIterate(ByVal target As Object) As Object
        Return DynamicIterateCore(target)
    End Function

    Friend Shared Sub DynamicCopy(ByVal first As Object, ByVal second As Object, ByVal third As Integer, ByVal fourth As Integer)
        DynamicCopyCore(first, second, third, fourth)
    End Sub

    Friend Shared Sub DynamicRelease(ByVal target As Object)
        DynamicReleaseCore(target)
    End Sub

    Friend Shared Sub SetCipherMode2(ByVal algorithm As Object, ByVal mode As CipherMode)
        ' Throws InvalidCastException unless the object is a SymmetricAlgorithm. The mode applies
        ' to any encryptor or decryptor created afterwards.
        DirectCast(algorithm, SymmetricAlgorithm).Mode = mode
    End Sub

    Friend Shared Function DynamicSetIndex(ByVal first As Object, ByVal second As Object, ByVal third As Object) As Object
        Return DynamicSetIndexCore(first, second, third)
    End Function

    Friend Shared Function CreateDynamicObject() As Object
        Return CreateDynamicObjectCore()
    End Function

    Friend Shared Function GatherHardwareInfo(ByVal first As Boolean, ByVal second As Boolean, ByVal third As Boolean, ByVal fourth As Boolean, ByVal fifth As Boolean, ByVal sixth As Boolean) As Object
        ' With all six flags set to True, this matches the seed computation in
        ' BuildHardwareFingerprint.
        Return ComputeMd5Fingerprint(first, second, third, fourth, fifth, sixth)
    End Function

    Friend Shared Sub DynamicDispose(ByVal target As Object)
        DisposeObjectCore(target)
    End Sub

    Friend Shared Function DynamicGetEnumerator(ByVal target As Object) As Object
        ' Despite its name, this returns the result of EncodeBase64 for the target.
        Return EncodeBase64(target)
    End Function

    Friend Shared Function DynamicSetSlice(ByVal first As Object, ByVal second As Object, ByVal third As Object) As Object
        Return DynamicSetSliceCore(first, second, third)
    End Function

    Friend Shared Function DynamicIndexOf(ByVal first As Object, ByVal second As Object) As Integer
        Return IndexOfText(first, second)
    End Function

    Friend Shared Sub DynamicClose(ByVal target As Object)
        ' Same closing helper that ReadFileBytes uses in its Finally block.
        CloseStream(target)
    End Sub

    Friend Shared Function DynamicCompare(ByVal first As Object, ByVal second As Object) As Boolean
        Return DynamicCompareCore(first, second)
    End Function

    Friend Shared Function GetCurrentHandle() As IntPtr
        Return GetCurrentHandleCore()
    End Function

    Friend Shared Function DynamicTestFlag(ByVal handle As IntPtr, ByVal flag As Integer) As Boolean
        Return DynamicTestFlagCore(handle, flag)
    End Function

    Friend Shared Function DynamicHasMember(ByVal first As Object, ByVal second As Object) As Boolean
        Return DynamicHasMemberCore(first, second)
    End Function

    Friend Shared Function ReadInt32Value(ByVal reader As Object) As Integer
        ' BinaryReader.ReadInt32 reads four bytes in little-endian order and advances the stream
        ' by four. It throws EndOfStreamException if fewer than four bytes remain.
        Return DirectCast(reader, BinaryReader).ReadInt32()
    End Function

    Friend Shared Function CreateDynamicList() As Object
        Return CreateDynamicListCore()
    End Function

    Friend Shared Sub SaveLicenseLocation(ByVal target As Object, ByVal location As IntelliLock.Licensing.LicenseLocation)
        SaveLicenseLocationCore(target, location)
    End Sub

    Friend Shared Sub SetLicenseStatus(ByVal target As Object, ByVal status As IntelliLock.Licensing.LicenseStatus)
        ' SetLicenseStatus, ApplyLicenseStatus and ReportLicenseStatus all make the same call, so
        ' they behave identically.
        SetLicenseStatusCore(target, status)
    End Sub

    Friend Shared Sub ApplyLicenseStatus(ByVal target As Object, ByVal status As IntelliLock.Licensing.LicenseStatus)
        SetLicenseStatusCore(target, status)
    End Sub

    Friend Shared Sub ReportLicenseStatus(ByVal target As Object, ByVal status As IntelliLock.Licensing.LicenseStatus)
        SetLicenseStatusCore(target, status)
    End Sub

    Friend Shared Sub DynamicAssign(ByVal first As Object, ByVal second As Object, ByVal third As Object)
        DynamicAssignCore(first, second, third)
    End Sub

    Friend Shared Function DynamicSubstring(ByVal text As Object, ByVal start As Integer, ByVal length As Integer) As Object
        ' Passes the start and length straight through to SubstringText, so the same bounds rules
        ' apply as in ImportPublicKey.
        Return SubstringText(text, start, length)
    End Function

    Friend Shared Function DynamicGreater(ByVal first As Object, ByVal second As Object) As Boolean
        Return DynamicGreaterCore(first, second)
    End Function

    Friend Shared Function DynamicGetValue(ByVal target As Object) As Object
        Return DynamicGetValueCore(target)
    End Function

    Friend Shared Function GetEnumeratorKey(ByVal enumerator As Object) As Object
        ' Valid only while the enumerator is positioned on an entry. Before the first MoveNext or
        ' after the end, IDictionaryEnumerator.Key throws InvalidOperationException.
        Return DirectCast(enumerator, IDictionaryEnumerator).Key
    End Function

    Friend Shared Function GetEnumeratorValue(ByVal enumerator As Object) As Object
        ' Same positioning rule as GetEnumeratorKey applies to reading Value.
        Return DirectCast(enumerator, IDictionaryEnumerator).Value
    End Function

End Class
End Namespace

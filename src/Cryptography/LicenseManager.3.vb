Imports System.IO
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography

Namespace Global.Cryptography
    ' Helpers called by LicenseManager.vb and LicenseManager.2.vb.
    Partial Friend Class LicenseManager
        ' Windows CE only; elsewhere the call throws and ReadDeviceInfo's Catch answers.
        <DllImport("coredll.dll")> _
        Private Shared Function KernelIoControl(ByVal code As Integer, ByVal inBuf As IntPtr, ByVal inSize As Integer, ByVal outBuf As Byte(), ByVal outSize As Integer, ByRef returned As Integer) As Boolean
        End Function

        ''' <summary>
        ''' Environment.MachineName gives the local computer's NetBIOS name and throws
        ''' InvalidOperationException when that name cannot be read.
        ''' </summary>
        Private Shared Function GetHostName() As String
            Return Environment.MachineName
        End Function

        Private Shared Function GetUserName() As String
            ' Environment.UserName gives the name of the account the current thread runs under,
            ' without the domain part.
            Return Environment.UserName
        End Function

        Private Shared Function GetExecutingAssembly() As Assembly
            ' GetExecutingAssembly gives the assembly that holds this code, which differs from the
            ' application's entry assembly when the two are separate files.
            Return Assembly.GetExecutingAssembly()
        End Function

        ' The assembly's code base, a file URI that BuildUriKey turns into a path.
        Private Shared Function ResolveHandle(ByVal o As Object) As Object
            ' DirectCast throws InvalidCastException for anything other than an Assembly, and a
            ' Nothing argument passes the cast but then fails on CodeBase.
            Return DirectCast(o, Assembly).CodeBase
        End Function

        Private Shared Sub KillProcess(ByVal p As Process)
            ' Kill ends the process at once, without letting it run its own shutdown code; when p
            ' is the current process, nothing after this call runs.
            p.Kill()
        End Sub

        Private Shared Function GetDefaultStore() As Object
            ' The parameterless constructor names the current user's My store but opens nothing,
            ' so Open must be called before any certificate is read.
            Return New X509Certificates.X509Store()
        End Function

        Private Shared Function GetLength(ByVal o As Object) As Integer
            ' CStr keeps Nothing as a null string, which Len counts as 0, so a missing value gives
            ' length 0 rather than an exception.
            Return Len(CStr(o))
        End Function

        Private Shared Function NormalizeText(ByVal o As Object) As Object
            ' With no argument, Normalize uses form C, so a letter followed by a combining accent
            ' becomes the single precomposed character and both spellings compare alike.
            Return CStr(o).Normalize()
        End Function

        Private Shared Function GetUnicodeEncoding2() As Object
            ' Encoding.Unicode is UTF-16 little-endian, so each character of a basic string takes
            ' two bytes.
            Return System.Text.Encoding.Unicode
        End Function

        Private Shared Function EncodeText(ByVal encoding As Object, ByVal text As Object) As Object
            ' GetBytes writes no byte-order mark, so with the UTF-16 encoding "AB" gives exactly
            ' four bytes.
            Return DirectCast(encoding, System.Text.Encoding).GetBytes(CStr(text))
        End Function

        Private Shared Function Concatenate(ByVal a As Object, ByVal b As Object) As Object
            ' VB's & operator turns both operands into text and treats Nothing as empty, so 1 & 2
            ' gives "12" rather than 3.
            Return a & b
        End Function

        Private Shared Function InsertText(ByVal o As Object, ByVal index As Integer, ByVal value As Object) As Object
            ' index may run from 0 to the string's length; "abc" with index 1 and "X" gives
            ' "aXbc".
            Return CStr(o).Insert(index, CStr(value))
        End Function

        Private Shared Function IndexOfText(ByVal o As Object, ByVal value As Object) As Integer
            ' IndexOf with a string argument compares under the current culture; it gives -1 when
            ' the value is absent and 0 for an empty value.
            Return CStr(o).IndexOf(CStr(value))
        End Function

        Private Shared Function LastIndexOfText(ByVal o As Object, ByVal value As Object) As Integer
            ' "a.b.c" searched for "." gives 3, the start of the last match; no match gives -1.
            Return CStr(o).LastIndexOf(CStr(value))
        End Function

        Private Shared Function SubstringText(ByVal o As Object, ByVal start As Integer, ByVal length As Integer) As Object
            ' start plus length must not pass the end, or ArgumentOutOfRangeException is thrown;
            ' "abcdef" with 2 and 3 gives "cde".
            Return CStr(o).Substring(start, length)
        End Function

        Private Shared Function DecodeBase64(ByVal o As Object) As Object
            ' FromBase64String throws FormatException on a bad length or a character outside the
            ' Base64 alphabet, and it skips whitespace.
            Return Convert.FromBase64String(CStr(o))
        End Function

        Private Shared Function EncodeBase64(ByVal o As Object) As Object
            ' Every three bytes become four characters, with "=" padding on the last group, so
            ' four bytes give eight characters.
            Return Convert.ToBase64String(DirectCast(o, Byte()))
        End Function

        Private Shared Sub SetPersistKeyInCsp(ByVal provider As RSACryptoServiceProvider, ByVal value As Boolean)
            ' When this is False, the key container is removed as the provider is cleared or
            ' disposed; when it is True, the key stays stored in the CSP.
            provider.PersistKeyInCsp = value
        End Sub

        Private Shared Sub ImportKeyParameters(ByVal provider As RSA, ByVal keyParams As RSAParameters)
            ' ImportParameters replaces the provider's key; a set holding only Modulus and
            ' Exponent allows verifying but not signing.
            provider.ImportParameters(keyParams)
        End Sub

        Private Shared Sub ClearKey(ByVal provider As RSACryptoServiceProvider)
            ' Clear releases the provider's resources, and the provider cannot be used after this
            ' call.
            provider.Clear()
        End Sub

        Private Shared Function CreateHashAlgorithm(ByVal name As String) As Object
            ' HashAlgorithm.Create gives Nothing for a name it does not recognise, and
            ' ComputeHash2 would then fail on that Nothing.
            Return HashAlgorithm.Create(name)
        End Function

        Private Shared Sub InitializeHash(ByVal hasher As HashAlgorithm)
            ' Initialize resets the hasher's internal state, so data fed in by earlier block calls
            ' is not carried into the next hash.
            hasher.Initialize()
        End Sub

        Private Shared Function ComputeHash2(ByVal hasher As Object, ByVal data As Object) As Object
            ' ComputeHash hashes the whole array in one call; the output length is fixed by the
            ' algorithm, for example 20 bytes for SHA-1.
            Return DirectCast(hasher, HashAlgorithm).ComputeHash(DirectCast(data, Byte()))
        End Function

        Private Shared Sub SetHashAlgorithmName(ByVal deformatter As RSAPKCS1SignatureDeformatter, ByVal name As String)
            ' The name set here must match the algorithm that produced the hash passed to
            ' VerifySignatureCore, because PKCS#1 v1.5 checks the algorithm identifier held in the
            ' signature's padding.
            deformatter.SetHashAlgorithm(name)
        End Sub

        Private Shared Function VerifySignatureCore(ByVal deformatter As RSAPKCS1SignatureDeformatter, ByVal hash As Byte(), ByVal signature As Byte()) As Boolean
            ' A wrong signature gives False rather than an exception; a missing key or hash
            ' algorithm throws CryptographicUnexpectedOperationException.
            Return deformatter.VerifySignature(hash, signature)
        End Function

        Private Shared Function GetStreamLengthCore(ByVal o As Object) As Long
            ' Length throws NotSupportedException on a stream that cannot seek.
            Return DirectCast(o, Stream).Length
        End Function

        Private Shared Sub SetStreamPositionCore(ByVal o As Object, ByVal value As Long)
            ' Position can be set past the end of a seekable stream, and the next Read then
            ' returns 0.
            DirectCast(o, Stream).Position = value
        End Sub

        Private Shared Function ReadStreamBlock(ByVal o As Object, ByVal buffer As Byte(), ByVal offset As Integer, ByVal count As Integer) As Integer
            ' Read may return fewer than count bytes before the end is reached and returns 0 only
            ' at the end, so a caller needing a full block must loop.
            Return DirectCast(o, Stream).Read(buffer, offset, count)
        End Function

        Private Shared Sub DynamicCopyCore(ByVal o As Object, ByVal buffer As Object, ByVal offset As Integer, ByVal count As Integer)
            ' Write writes exactly count bytes of buffer, starting at offset.
            DirectCast(o, Stream).Write(DirectCast(buffer, Byte()), offset, count)
        End Sub

        Private Shared Sub CloseStream(ByVal o As Object)
            ' After Close, the other stream helpers here throw ObjectDisposedException when given
            ' this stream.
            DirectCast(o, Stream).Close()
        End Sub

        Private Shared Sub DisposeObjectCore(ByVal o As Object)
            ' An object that does not implement IDisposable throws InvalidCastException here.
            DirectCast(o, IDisposable).Dispose()
        End Sub

        Private Shared Function DereferenceCore(ByVal o As Object) As Object
            ' GetObjectValue returns a fresh boxed copy of a boxed value type, so changes made
            ' through the result do not reach the original; reference types come back unchanged.
            Return Runtime.CompilerServices.RuntimeHelpers.GetObjectValue(o)
        End Function

        Private Shared Function DynamicAddCore(ByVal left As Object, ByVal right As Object) As Object
            ' Late-bound + adds numbers in the wider of the two types, so Integer 2 plus Double
            ' 0.5 gives 2.5, and it joins two strings.
            Return left + right
        End Function

        Private Shared Function DynamicInvokeCore(ByVal left As Object, ByVal right As Object, ByVal textCompare As Boolean) As Object
            ' With textCompare True, strings compare without regard to case, as under Option
            ' Compare Text; the result comes back boxed.
            Return CompilerServices.Operators.CompareObjectEqual(left, right, textCompare)
        End Function

        Private Shared Function DynamicEqualsCore(ByVal left As Object, ByVal right As Object) As Object
            ' Late-bound = compares by value under VB rules, so Integer 1 and Double 1.0 are
            ' equal, and the result is boxed as Object.
            Return left = right
        End Function

        Private Shared Function DynamicCompareCore(ByVal left As Object, ByVal right As Object) As Boolean
            ' Object.Equals is True when both are Nothing and otherwise defers to left.Equals, so
            ' Integer 1 and Long 1 are not equal here, unlike in DynamicEqualsCore.
            Return Equals(left, right)
        End Function

        Private Shared Function DynamicGreaterCore(ByVal left As Object, ByVal right As Object) As Boolean
            ' The operands are ordered at run time by VB's late-bound comparison, so numbers
            ' compare as numbers and strings as text.
            Return left > right
        End Function

        Private Shared Function DynamicMatchCore(ByVal input As Object, ByVal pattern As Object, ByVal options As Object, ByVal timeout As Object) As Boolean
            ' A match that runs longer than the timeout throws RegexMatchTimeoutException rather
            ' than returning False.
            Return System.Text.RegularExpressions.Regex.IsMatch(CStr(input), CStr(pattern), CType(options, System.Text.RegularExpressions.RegexOptions), CType(timeout, TimeSpan))
        End Function

        Private Shared Function DynamicIsTrueCore(ByVal o As Object) As Boolean
            ' CBool makes any nonzero number True, parses "True" or "False" text, and throws
            ' InvalidCastException on other text.
            Return CBool(o)
        End Function

        Private Shared Function DynamicUnwrapCore(ByVal o As Object) As Object
            ' CStr leaves Nothing as Nothing and formats numbers in the current culture.
            Return CStr(o)
        End Function

        Private Shared Function DynamicGetMemberCore(ByVal o As Object, ByVal member As Object) As Object
            ' CallByName finds the member by name at run time and throws MissingMemberException
            ' when o has no member of that name.
            Return CallByName(o, CStr(member), CallType.Get)
        End Function

        Private Shared Sub DynamicAssignCore(ByVal o As Object, ByVal member As Object, ByVal value As Object)
            ' CallType.Let sets a property, so member must name a writable property of o.
            CallByName(o, CStr(member), CallType.Let, value)
        End Sub

        Private Shared Function DynamicIndexCore(ByVal o As Object, ByVal index As Object) As Object
            ' The index is resolved at run time against o's default property, for example an
            ' ArrayList position or a Hashtable key.
            Return o(index)
        End Function

        Private Shared Function DynamicSetIndexCore(ByVal o As Object, ByVal index As Object, ByVal value As Object) As Object
            o(index) = value
            ' The assigned value is returned, not the object that was indexed.
            Return value
        End Function

        ' Opens a registry subkey, writable when the third argument is True.
        Private Shared Function DynamicStoreCore(ByVal key As Object, ByVal name As Object, ByVal writable As Object) As Object
            ' OpenSubKey gives Nothing for a subkey that does not exist rather than throwing.
            Return DirectCast(key, Microsoft.Win32.RegistryKey).OpenSubKey(CStr(name), CBool(writable))
        End Function

        Private Shared Function DynamicSliceCore(ByVal encoding As Object, ByVal bytes As Object, ByVal index As Integer, ByVal count As Integer) As Object
            ' GetString decodes count bytes starting at index; with UTF-16, an odd count leaves a
            ' trailing half character.
            Return DirectCast(encoding, System.Text.Encoding).GetString(DirectCast(bytes, Byte()), index, count)
        End Function

        Private Shared Function DynamicSetSliceCore(ByVal o As Object, ByVal oldValue As Object, ByVal newValue As Object) As Object
            ' Replace swaps every occurrence, compared ordinally; an empty oldValue throws
            ' ArgumentException.
            Return CStr(o).Replace(CStr(oldValue), CStr(newValue))
        End Function

        Private Shared Function DynamicCountCore() As Integer
            ' TickCount counts milliseconds since the system started and turns negative after
            ' about 24.9 days, so only differences between two readings are meaningful.
            Return Environment.TickCount
        End Function

        Private Shared Function DynamicIterateCore(ByVal o As Object) As Object
            ' A new enumerator sits before the first element, so MoveNext must be called before
            ' Current is read.
            Return DirectCast(o, IEnumerable).GetEnumerator()
        End Function

        Private Shared Function DynamicGetValueCore(ByVal o As Object) As Object
            ' Reading Current before the first MoveNext or after the last one is not valid on
            ' standard collections.
            Return DirectCast(o, IEnumerator).Current
        End Function

        Private Shared Function DynamicHasMemberCore(ByVal o As Object, ByVal key As Object) As Boolean
            ' Hashtable.Contains throws ArgumentNullException for a Nothing key.
            Return DirectCast(o, IDictionary).Contains(key)
        End Function

        Private Shared Sub DynamicReleaseCore(ByVal o As Object)
            ' Monitor.Exit throws SynchronizationLockException unless the calling thread holds the
            ' lock on o.
            Threading.Monitor.Exit(o)
        End Sub

        Private Shared Function CreateDynamicSiteCore() As Object
            ' The plain object carries no data and is useful only as an identity or a lock target.
            Return New Object
        End Function

        Private Shared Function CreateDynamicObjectCore() As Object
            ' Hashtable keys are matched by Equals and GetHashCode, so a boxed Integer 1 and a
            ' boxed Long 1 are different keys.
            Return New Hashtable
        End Function

        Private Shared Function CreateDynamicListCore() As Object
            ' ArrayList stores items as Object, so value types are boxed on entry.
            Return New ArrayList
        End Function

        Private Shared Function GetSpecialFolderPathCore(ByVal folder As Environment.SpecialFolder) As Object
            ' GetFolderPath returns the path without a trailing separator.
            Return Environment.GetFolderPath(folder)
        End Function

        Private Shared Function GetCurrentHandleCore() As IntPtr
            ' The Process object obtained here is not disposed.
            Return Process.GetCurrentProcess().Handle
        End Function

        Private Shared Function DynamicTestFlagCore(ByVal handle As IntPtr, ByVal flag As Integer) As Boolean
            ' The test is True when any bit of flag is also set in the handle's value, so a flag
            ' of 0 always gives False.
            Return (handle.ToInt64() And flag) <> 0
        End Function

        Private Shared Sub SaveLicenseLocationCore(ByVal o As Object, ByVal location As IntelliLock.Licensing.LicenseLocation)
            ' The property is set late-bound, so an object without a writable LicenseLocation
            ' throws MissingMemberException.
            o.LicenseLocation = location
        End Sub

        Private Shared Sub SetLicenseStatusCore(ByVal o As Object, ByVal status As IntelliLock.Licensing.LicenseStatus)
            ' Also late-bound; o must expose a writable LicenseStatus.
            o.LicenseStatus = status
        End Sub
    End Class
End Namespace

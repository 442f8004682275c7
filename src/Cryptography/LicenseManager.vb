' Gathers licensing-related facts about this assembly and the machine it runs on. It reads
' assembly attribute values, tests them against expected strings, detects older Windows platforms,
' and shows a message to the user. It also reads device data through an I/O control call and
' builds a hashed fingerprint from the host and user names. Most helpers catch exceptions and hand
' back an empty string, False or a fallback string, so callers get a value rather than an error.
' Replacement strings, format strings and member names come from
' Licensing.ModuleLoader.DecryptString by numeric index.
Imports Duplicate_Finder_2009
Imports System.Reflection

Namespace Global.Cryptography
    Partial Friend Class LicenseManager
        ''' <summary>
        ''' Nothing means not yet computed; GetCachedValue fills it on first success and returns it
        ''' on later calls.
        ''' </summary>
        Private Shared _cachedValue As String
        ''' <summary>
        ''' Passed as the control code to KernelIoControl in ReadDeviceInfo.
        ''' </summary>
        Private Shared _ioControlCode As Integer

        ''' <summary>
        ''' Returns the value of attribute type b on assembly a. Each branch takes the first
        ''' instance from GetCustomAttributes, excluding inherited ones. If the attribute is absent,
        ''' indexing (0) throws and the Catch turns that into "". A type not listed here falls
        ''' through to the final "".
        ''' </summary>
        Private Function GetAssemblyAttributeValue(ByVal a As Assembly, ByVal b As Type) As String
            Try
                If b Is GetType(AssemblyCompanyAttribute) Then
                    'handle AssemblyCompanyAttribute class
                    Dim assemblyAttribute As AssemblyCompanyAttribute = CType(a.GetCustomAttributes(b, False)(0), AssemblyCompanyAttribute)
                    Return assemblyAttribute.Company.ToString
                ElseIf b Is GetType(AssemblyCopyrightAttribute) Then
                    'handle AssemblyCopyrightAttribute class
                    Dim assemblyAttribute As AssemblyCopyrightAttribute = CType(a.GetCustomAttributes(b, False)(0), AssemblyCopyrightAttribute)
                    Return assemblyAttribute.Copyright.ToString
                ElseIf b Is GetType(AssemblyDescriptionAttribute) Then
                    'handle AssemblyDescriptionAttribute class
                    Dim assemblyAttribute As AssemblyDescriptionAttribute = CType(a.GetCustomAttributes(b, False)(0), AssemblyDescriptionAttribute)
                    Return assemblyAttribute.Description.ToString
                ElseIf b Is GetType(AssemblyProductAttribute) Then
                    'handle AssemblyProductAttribute class
                    Dim assemblyAttribute As AssemblyProductAttribute = CType(a.GetCustomAttributes(b, False)(0), AssemblyProductAttribute)
                    Return assemblyAttribute.Product.ToString
                ElseIf b Is GetType(AssemblyTitleAttribute) Then
                    'handle AssemblyTitleAttribute class
                    Dim assemblyAttribute As AssemblyTitleAttribute = CType(a.GetCustomAttributes(b, False)(0), AssemblyTitleAttribute)
                    Return assemblyAttribute.Title.ToString
                ElseIf b Is GetType(AssemblyTrademarkAttribute) Then
                    'handle AssemblyTrademarkAttribute class
                    Dim assemblyAttribute As AssemblyTrademarkAttribute = CType(a.GetCustomAttributes(b, False)(0), AssemblyTrademarkAttribute)
                    Return assemblyAttribute.Trademark.ToString
                ElseIf b Is GetType(AssemblyVersionAttribute) Then
                    'handle AssemblyVersionAttribute class
                    Dim v As New Version(CType(a.GetName(True).Version, Version).ToString)
                    ' Replace with "" deletes every occurrence of each decrypted substring.
                    ' HasAssemblyAttributeValue strips its values the same way before comparing,
                    ' so changes here should stay in step with that method.
                    Dim versionText As String = v.ToString.Replace(Licensing.ModuleLoader.DecryptString(56772), "").Replace(Licensing.ModuleLoader.DecryptString(56780), "")
                    Return versionText
                ElseIf b Is GetType(AssemblyName) Then
                    'handle AssemblyName class
                    Return CType(a.GetName(), AssemblyName).Name.ToString
                End If
            Catch
                Return ""
            End Try
            Return ""
        End Function

        Private Function HasAssemblyAttributeValue(ByVal a As Type, ByVal b As String) As Boolean
            ' The loop runs over a one-element array, so its body executes exactly once.
            For Each currentAssembly As Assembly In New Assembly() {GetType(LicenseManager).Assembly}
                Try
                    If a Is GetType(AssemblyCompanyAttribute) Then
                        'handle AssemblyCompanyAttribute class
                        Dim assemblyAttribute As AssemblyCompanyAttribute = CType(currentAssembly.GetCustomAttributes(a, False)(0), AssemblyCompanyAttribute)

                        If assemblyAttribute.Company.ToString = b Then
                            Return True
                        End If
                    End If

                    If a Is GetType(AssemblyCopyrightAttribute) Then
                        'handle AssemblyCopyrightAttribute class
                        Dim assemblyAttribute As AssemblyCopyrightAttribute = CType(currentAssembly.GetCustomAttributes(a, False)(0), AssemblyCopyrightAttribute)

                        If assemblyAttribute.Copyright.ToString().Contains(b) Then
                            Return True
                        End If
                    End If

                    If a Is GetType(AssemblyDescriptionAttribute) Then
                        'handle AssemblyDescriptionAttribute class
                        Dim assemblyAttribute As AssemblyDescriptionAttribute = CType(currentAssembly.GetCustomAttributes(a, False)(0), AssemblyDescriptionAttribute)

                        If assemblyAttribute.Description.ToString = b Then
                            Return True
                        End If
                    End If

                    If a Is GetType(AssemblyProductAttribute) Then
                        'handle AssemblyProductAttribute class
                        Dim assemblyAttribute As AssemblyProductAttribute = CType(currentAssembly.GetCustomAttributes(a, False)(0), AssemblyProductAttribute)

                        If assemblyAttribute.Product.ToString = b Then
                            Return True
                        End If
                    End If

                    If a Is GetType(AssemblyTitleAttribute) Then
                        'handle AssemblyTitleAttribute class
                        Dim assemblyAttribute As AssemblyTitleAttribute = CType(currentAssembly.GetCustomAttributes(a, False)(0), AssemblyTitleAttribute)

                        If assemblyAttribute.Title.ToString().Contains(b) Then
                            Return True
                        End If
                    End If

                    If a Is GetType(AssemblyTrademarkAttribute) Then
                        'handle AssemblyTrademarkAttribute class
                        Dim assemblyAttribute As AssemblyTrademarkAttribute = CType(currentAssembly.GetCustomAttributes(a, False)(0), AssemblyTrademarkAttribute)

                        If assemblyAttribute.Trademark.ToString().Contains(b) Then
                            Return True
                        End If
                    End If

                    If a Is GetType(AssemblyVersionAttribute) Then
                        'handle AssemblyVersionAttribute class

                        Dim v As New Version(CType(currentAssembly.GetName(True).Version, Version).ToString)

                        ' The version text is normalized by removing two decrypted substrings
                        ' before the containment test.
                        Dim versionText As String = v.ToString.Replace(Licensing.ModuleLoader.DecryptString(56786), "").Replace(Licensing.ModuleLoader.DecryptString(56794), "")
                        ' b is stripped of two more decrypted substrings, so the check passes when
                        ' the cleaned b is a substring of the cleaned version. A b that becomes
                        ' empty after stripping always matches.
                        If versionText.Contains(b.Replace(Licensing.ModuleLoader.DecryptString(56800), "").Replace(Licensing.ModuleLoader.DecryptString(56808), "")) Then
                            Return True
                        End If
                    End If

                    If a Is GetType(AssemblyName) Then
                        'handle AssemblyName class
                        If CType(currentAssembly.GetName(), AssemblyName).Name.ToString = b Then
                            Return True
                        End If
                    End If
                Catch
                End Try
            Next

            Return False
        End Function

        ''' <summary>
        ''' Returns True for the Win32Windows platform and for NT 5.1. NT 4, NT 5.0, NT 5.2, NT
        ''' major 6 or later and every other platform ID reach the final False.
        ''' </summary>
        Friend Shared Function IsLegacyWindows() As Boolean
            Dim r As OperatingSystem = Environment.OSVersion

            Select Case r.Platform
                Case PlatformID.Win32Windows
                    Return True

                Case PlatformID.Win32NT
                    Select Case r.Version.Major
                        Case 4
                            Return False

                        Case 5
                            Select Case r.Version.Minor
                                Case 1 'XP
                                    Return True
                            End Select

                    End Select
            End Select
            Return False
        End Function

        ''' <summary>
        ''' Looks for a type in this assembly that carries an attribute whose full name matches the
        ''' literal below. It calls a static member, named by a decrypted string, with the message
        ''' as its only argument, and the first match wins. If none is found or reflection throws,
        ''' for example when GetTypes fails to load a type, it falls back to MessageBox.Show. The
        ''' outer Try keeps any failure from reaching the caller.
        ''' </summary>
        Friend Shared Sub ShowMessage(ByVal message As String)
            Try
                Try
                    Dim dialogBoxTypeArray() As Type = GetType(LicenseManager).Assembly.GetTypes()
                    For i As Integer = 0 To dialogBoxTypeArray.Length - 1
                        For Each attribute As Object In dialogBoxTypeArray(i).GetCustomAttributes(False)
                            If attribute.[GetType]().FullName = "IntelliLock.DialogBoxAttribute" Then
                                ' The target is Nothing, so the invoked member must be Shared.
                                dialogBoxTypeArray(i).InvokeMember(Licensing.ModuleLoader.DecryptString(56814), BindingFlags.InvokeMethod, Nothing, Nothing, New Object() {message})
                                Return
                            End If
                        Next attribute
                    Next i
                Catch
                End Try

                MessageBox.Show(message)
            Catch
            End Try
        End Sub

        ''' <summary>
        ''' If ResolveHandle or the conversion throws, "" is returned and the field stays Nothing,
        ''' so the next call tries again.
        ''' </summary>
        Private Shared Function GetCachedValue() As String
            Try
                If _cachedValue Is Nothing Then
                    _cachedValue = CStr(ResolveHandle(GetExecutingAssembly()))
                End If

                Return _cachedValue
            Catch
                Return ""
            End Try
        End Function

        ''' <summary>
        ''' Both arguments are ignored. The current process is handed to KillProcess, and True is
        ''' returned if that call comes back.
        ''' </summary>
        Public Shared Function TrackCurrentProcess(ByVal a As IntPtr, ByVal b As Integer) As Boolean
            KillProcess(System.Diagnostics.Process.GetCurrentProcess)
            Return True
        End Function

        Friend Shared Function GetZeroPointer() As IntPtr
            Return IntPtr.Zero
        End Function

        Friend Shared Function BuildUriKey(ByVal a As String) As String
            Dim b As Uri = New Uri(a)
            Return b.LocalPath & b.Fragment
        End Function

        ''' <summary>
        ''' Fills a 256-byte buffer through KernelIoControl with no input data and returns a
        ''' fallback string if the call fails. The Int32 at offset 4 is the offset n of a block read
        ''' as one Int32 and three Int16 values. The Int32 values at offsets 12 and 16 give the
        ''' start i and count c of a byte run that is appended byte by byte. Any offset past the
        ''' buffer throws, and the Catch returns a different fallback.
        ''' </summary>
        Private Shared Function ReadDeviceInfo() As String
            Try
                Dim Data(255) As Byte
                ' The full buffer length, 256, is passed as the output size.
                Dim s As Int32 = Data.Length
                Dim r As Integer = 0

                If Not KernelIoControl(_ioControlCode, IntPtr.Zero, 0, Data, s, r) Then
                    Return Licensing.ModuleLoader.DecryptString(56840)
                End If

                Dim n As Int32 = BitConverter.ToInt32(Data, 4)
                Dim i As Int32 = BitConverter.ToInt32(Data, 12)
                Dim c As Int32 = BitConverter.ToInt32(Data, 16)

                Dim p As New System.Text.StringBuilder
                p.Append(String.Format(Licensing.ModuleLoader.DecryptString(56896), BitConverter.ToInt32(Data, n), BitConverter.ToInt16(Data, n + 4), BitConverter.ToInt16(Data, n + 6), BitConverter.ToInt16(Data, n + 8)))

                Dim o As Integer
                ' When c is 0 the range runs from i to i-1, so no bytes are appended.
                For o = i To i + c - 1 Step 1
                    p.Append(String.Format(Licensing.ModuleLoader.DecryptString(56956), Data(o)))
                Next o

                Return p.ToString()
            Catch
                Return Licensing.ModuleLoader.DecryptString(56972)
            End Try
        End Function

        ''' <summary>
        ''' The six Boolean parameters are not used. The UTF-16 bytes of the host name followed by
        ''' the user name are hashed with MD5, and only the first 12 of the 16 hash bytes are
        ''' formatted.
        ''' </summary>
        Friend Shared Function ComputeMd5Fingerprint(ByVal a As Boolean, ByVal b As Boolean, ByVal c As Boolean, ByVal e As Boolean, ByVal g As Boolean, ByVal i As Boolean) As String
            Dim k As String = ""
            Dim m As System.Security.Cryptography.MD5 = New System.Security.Cryptography.MD5CryptoServiceProvider
            Dim n As Byte() = m.ComputeHash(System.Text.Encoding.Unicode.GetBytes(GetHostName() & GetUserName()))

            Dim p As Integer = 0
            For j As Integer = 0 To 11
                k &= n(j).ToString(Licensing.ModuleLoader.DecryptString(57084))

                p += 1
                ' A separator goes after every second byte. At j=11 the counter also reaches 2,
                ' but j<11 is false there, so the result is six groups of two bytes with five
                ' separators and none trailing.
                If p = 2 Then
                    If j < 11 Then
                        k &= Licensing.ModuleLoader.DecryptString(57092)
                    End If

                    p = 0
                End If
            Next
            Return k
        End Function
    End Class
End Namespace

' Part of the main form that trims process memory, opens the Windows shell Properties dialog for a
' file or folder, and handles the scan, cancel and new-session menu clicks by calling
' Start_Scanning, setting DoCancel or calling NewSession.
Imports System
Imports System.IO
Imports Microsoft.Win32
Imports System.Web
Imports System.Runtime.InteropServices
Imports System.Drawing.Imaging
Imports ICSharpCode.SharpZipLib.Core
Imports ICSharpCode.SharpZipLib.Zip
Imports ComponentFactory.Krypton
Imports ComponentFactory.Krypton.Toolkit
Imports WMPLib
Imports System.Environment
Imports Microsoft.Samples.MediaCatalog
Imports System.Security.Principal
Partial Public Class DupesFrm
    Inherits KryptonForm

#Region "Methods"

    Public Sub FlushMemory()
        Try

            GC.Collect()
            ' Waiting for finalizers lets objects released by the collection free their resources
            ' before the working set is trimmed.
            GC.WaitForPendingFinalizers()
            If Environment.OSVersion.Platform = PlatformID.Win32NT Then
                ' Passing -1 for both sizes asks Windows to remove as many pages as possible from
                ' the working set.
                SetProcessWorkingSetSize(System.Diagnostics.Process.GetCurrentProcess.Handle, -1, -1)
            End If
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "UI"


    Public Shared Sub ShowPropertiesDialog(ByVal Path As String)

        Dim sei As New SHELLEXECUTEINFO()
        sei.cbSize = System.Runtime.InteropServices.Marshal.SizeOf(GetType(SHELLEXECUTEINFO))
        ' A path that is neither an existing file nor a folder returns without showing anything.
        If File.Exists(Path) = False And Directory.Exists(Path) = False Then
            Exit Sub
        End If
        sei.lpFile = Path
        sei.lpVerb = "properties"
        sei.nShow = SW_SHOW
        ' This mask lets the shell resolve the "properties" verb through the item's context menu.
        sei.fMask = SEE_MASK_INVOKEIDLIST
        ShellExecuteEX(sei)

    End Sub

#End Region


    Private Sub m_scan_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Start_Scanning()
    End Sub

    Private Sub m_cancel_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        NewMsgBox("Stop Scan?", 0)
        DoCancel = True
    End Sub


    Private Sub m_newSession_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        lst_Folders.Items.Clear()
        NewSession()
    End Sub

End Class

Imports System.Runtime.InteropServices
Imports System.Runtime.InteropServices.Marshal

Partial Public Class DupesFrm
	Inherits ComponentFactory.Krypton.Toolkit.KryptonForm

#Region " SHELLEXECUTEINFO STUFF "

	''' <summary>
	''' Sequential layout keeps the fields in declared order, so the marshaled block matches the
	''' Windows SHELLEXECUTEINFO structure that ShellExecuteEx reads.
	''' </summary>
	<StructLayout(LayoutKind.Sequential)> _
		Private Class SHELLEXECUTEINFO
		''' <summary>
		''' Windows requires this to hold the structure's marshaled byte size, such as from
		''' Marshal.SizeOf, before the call.
		''' </summary>
		Public cbSize As Integer
		Public fMask As Integer
		Public hwnd As Integer
		''' <summary>
		''' LPWStr passes each string as a pointer to null-terminated UTF-16 text.
		''' </summary>
		<MarshalAs(UnmanagedType.LPWStr), VBFixedString(255)> Public lpVerb As String
		<MarshalAs(UnmanagedType.LPWStr), VBFixedString(255)> Public lpFile As String
		<MarshalAs(UnmanagedType.LPWStr), VBFixedString(255)> Public lpParameters As String
		<MarshalAs(UnmanagedType.LPWStr), VBFixedString(255)> Public lpDirectory As String
		Public nShow As Integer
		Public hInstApp As Integer
		Public lpIDList As Integer
		Public lpClass As String
		Public hkeyClass As Integer
		Public dwHotKey As Integer
		Public hIcon As Integer
		Public hProcess As Integer
	End Class

#End Region

End Class

' Declares native Windows calls and shared state for a Krypton-themed form. The imports set the
' process working-set limits, read the Windows directory into a caller-sized ANSI buffer, and run
' a shell verb through ShellExecuteEx. The fields hold DataTables, counters, timing values and
' preview-control arrays that the class's methods share. The designer region declares the timer
' and context-menu items as WithEvents, so Handles clauses can attach to them.
Imports System.Runtime.InteropServices
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DupesFrm
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm

    ''' <summary>
    ''' Passing -1 for both min and max asks Windows to trim the working set. A False return means
    ''' failure, and because SetLastError is set, Marshal.GetLastWin32Error gives the reason.
    ''' </summary>
    <DllImport("kernel32.dll", EntryPoint:="SetProcessWorkingSetSize", SetLastError:=True, CharSet:=CharSet.Auto)> _
    Private Shared Function SetProcessWorkingSetSize(ByVal procHandle As IntPtr, ByVal min As Integer, ByVal max As Integer) As Boolean
    End Function

    ''' <summary>
    ''' Windows writes into the ByVal String, so the caller must pass a string already padded to
    ''' nSize characters. The return value is the count of characters copied, and only that prefix
    ''' is valid. Zero means failure, and a value above nSize means the buffer was too small.
    ''' </summary>
    Private Declare Function GetWindowsDirectory Lib "kernel32" Alias "GetWindowsDirectoryA" ( _
    ByVal lpBuffer As String, _
    ByVal nSize As Integer) _
    As Integer

    <Runtime.InteropServices.DllImport("shell32.dll", EntryPoint:="ShellExecuteEx", CharSet:=Runtime.InteropServices.CharSet.Auto, SetLastError:=True)> _
    Private Shared Function ShellExecuteEX(ByVal SEI As SHELLEXECUTEINFO) As Int32
    End Function

    ''' <summary>
    ''' Standard show-window value, which activates and displays the launched window at its current
    ''' size and position.
    ''' </summary>
    Private Const SW_SHOW As Int32 = 5
    ''' <summary>
    ''' 12 is the Win32 flag that makes ShellExecuteEx resolve the verb through the item's shell
    ''' context menu, which verbs such as properties need.
    ''' </summary>
    Private Const SEE_MASK_INVOKEIDLIST As Int32 = 12


    Private WinDir As String  
    Private FilesDb As DataTable   
    Private dtrRow As DataRow        
    Public DupesDb As DataTable    
    Private vCurrentFolder As String  
    Private vCurrentNo As Integer 
    Private vTotalFiles As Integer
    Private vTotalFolders As Integer   
    Private vCountFolders As Boolean 
    ''' <summary>
    ''' These counters are Double, so they cannot overflow like an Integer, but they stop being
    ''' exact above 2^53.
    ''' </summary>
    Private vDupesCnt As Double
    Private vDupesSize As Double    
    Private vGrp As Double         
    Private vFileMask As String 
    Private vDateOption As Byte  
    Private vStart As DateTime   
    Private vFinish As DateTime     
    Private DoCancel As Boolean
    Private Status As String
    Private FileSizeFormat As Short
    Private LstGrp As Integer
    Private mCnt As Integer  
    Private TotFileSize As Long  
    ''' <summary>
    ''' These arrays have no bounds until ReDim runs, so indexing them before then throws a
    ''' NullReferenceException.
    ''' </summary>
    Private vPlayers() As AxWMPLib.AxWindowsMediaPlayer
    Private vPics() As PictureBox
    Private pWidth As String
    Private pHeight As String
    Private GrpColorArray() As Short  
    ''' <summary>
    ''' An ArrayList is untyped, so items need a cast when read.
    ''' </summary>
    Private vErrorList As New System.Collections.ArrayList

#Region " Windows Form Designer generated code "

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Assigning a new instance to a WithEvents field moves its Handles-bound handlers to that
    ''' instance, and assigning Nothing detaches them.
    ''' </summary>
    Friend WithEvents mnu_AdvMarking As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents KryptonContextMenu1 As ComponentFactory.Krypton.Toolkit.KryptonContextMenu
    Friend WithEvents KryptonContextMenuItems1 As ComponentFactory.Krypton.Toolkit.KryptonContextMenuItems
    Friend WithEvents KryptonContextMenuItem1 As ComponentFactory.Krypton.Toolkit.KryptonContextMenuItem
    Friend WithEvents KryptonContextMenuItems2 As ComponentFactory.Krypton.Toolkit.KryptonContextMenuItems
    Friend WithEvents KryptonContextMenuItems3 As ComponentFactory.Krypton.Toolkit.KryptonContextMenuItems
    Friend WithEvents KryptonContextMenuItem2 As ComponentFactory.Krypton.Toolkit.KryptonContextMenuItem
    Friend WithEvents KryptonContextMenuItem3 As ComponentFactory.Krypton.Toolkit.KryptonContextMenuItem
    Friend WithEvents KryptonContextMenuItems5 As ComponentFactory.Krypton.Toolkit.KryptonContextMenuItems
    Friend WithEvents KryptonContextMenuItem4 As ComponentFactory.Krypton.Toolkit.KryptonContextMenuItem
    Friend WithEvents KryptonContextMenuItem5 As ComponentFactory.Krypton.Toolkit.KryptonContextMenuItem
    Friend WithEvents KryptonContextMenuItems4 As ComponentFactory.Krypton.Toolkit.KryptonContextMenuItems
    Friend WithEvents KryptonContextMenuSeparator1 As ComponentFactory.Krypton.Toolkit.KryptonContextMenuSeparator
    Friend WithEvents KryptonContextMenuItem6 As ComponentFactory.Krypton.Toolkit.KryptonContextMenuItem
    Friend WithEvents KryptonContextMenuItems6 As ComponentFactory.Krypton.Toolkit.KryptonContextMenuItems
    Friend WithEvents KryptonContextMenuItem7 As ComponentFactory.Krypton.Toolkit.KryptonContextMenuItem
    Friend WithEvents KryptonContextMenuItems7 As ComponentFactory.Krypton.Toolkit.KryptonContextMenuItems
    Friend WithEvents KryptonContextMenuItem8 As ComponentFactory.Krypton.Toolkit.KryptonContextMenuItem
    Friend WithEvents KryptonContextMenuItem9 As ComponentFactory.Krypton.Toolkit.KryptonContextMenuItem

#End Region

End Class

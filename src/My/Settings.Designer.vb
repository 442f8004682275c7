Option Strict On
Option Explicit On

Imports System.Configuration

Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "9.0.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
        Private Shared addedHandler As Boolean

        Private Shared addedHandlerLockObject As New Object

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
            If My.Application.SaveMySettingsOnExit Then
                My.Settings.Save()
            End If
        End Sub
#End If
#End Region

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
#If _MyType = "WindowsForms" Then
                If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
#End If
                Return defaultInstance
            End Get
        End Property

        ' Mono writes a setting that was never read or still holds its default as an empty value,
        ' which reads back as "" or an empty colour or date; setting each value again first saves it as it is.
        Public Overrides Sub Save()
            For Each v As SettingsPropertyValue In Me.PropertyValues
                v.PropertyValue = v.PropertyValue
            Next
            MyBase.Save()
        End Sub

        <UserScopedSetting(), DefaultSettingValue("")>  _
        Public Property SearchLocation() As String
            Get
                Return CType(Me("SearchLocation"), String)
            End Get
            Set
                Me("SearchLocation") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("")>  _
        Public Property ExcludeLocation() As String
            Get
                Return CType(Me("ExcludeLocation"), String)
            End Get
            Set
                Me("ExcludeLocation") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("True")>  _
        Public Property SubFolders() As Boolean
            Get
                Return CType(Me("SubFolders"), Boolean)
            End Get
            Set
                Me("SubFolders") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("False")>  _
        Public Property SystemFiles() As Boolean
            Get
                Return CType(Me("SystemFiles"), Boolean)
            End Get
            Set
                Me("SystemFiles") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("False")>  _
        Public Property HiddenFiles() As Boolean
            Get
                Return CType(Me("HiddenFiles"), Boolean)
            End Get
            Set
                Me("HiddenFiles") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("*.*")>  _
        Public Property FileMask() As String
            Get
                Return CType(Me("FileMask"), String)
            End Get
            Set
                Me("FileMask") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("Any Date")>  _
        Public Property DateOption() As String
            Get
                Return CType(Me("DateOption"), String)
            End Get
            Set
                Me("DateOption") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("2000-01-01")>  _
        Public Property DateFrom() As Date
            Get
                Return CType(Me("DateFrom"), Date)
            End Get
            Set
                Me("DateFrom") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("2000-01-01")>  _
        Public Property DateTo() As Date
            Get
                Return CType(Me("DateTo"), Date)
            End Get
            Set
                Me("DateTo") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("False")>  _
        Public Property DateToEnabled() As Boolean
            Get
                Return CType(Me("DateToEnabled"), Boolean)
            End Get
            Set
                Me("DateToEnabled") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("")>  _
        Public Property FileSize1() As String
            Get
                Return CType(Me("FileSize1"), String)
            End Get
            Set
                Me("FileSize1") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("")>  _
        Public Property FileSize2() As String
            Get
                Return CType(Me("FileSize2"), String)
            End Get
            Set
                Me("FileSize2") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("1")>  _
        Public Property SearchEngine() As Integer
            Get
                Return CType(Me("SearchEngine"), Integer)
            End Get
            Set
                Me("SearchEngine") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("False")>  _
        Public Property chk_bFileName() As Boolean
            Get
                Return CType(Me("chk_bFileName"), Boolean)
            End Get
            Set
                Me("chk_bFileName") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("80")>  _
        Public Property num_bFileName() As Decimal
            Get
                Return CType(Me("num_bFileName"), Decimal)
            End Get
            Set
                Me("num_bFileName") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("False")>  _
        Public Property chk_bFileExt() As Boolean
            Get
                Return CType(Me("chk_bFileExt"), Boolean)
            End Get
            Set
                Me("chk_bFileExt") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("False")>  _
        Public Property chk_bDateTime() As Boolean
            Get
                Return CType(Me("chk_bDateTime"), Boolean)
            End Get
            Set
                Me("chk_bDateTime") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("False")>  _
        Public Property chk_cFileName() As Boolean
            Get
                Return CType(Me("chk_cFileName"), Boolean)
            End Get
            Set
                Me("chk_cFileName") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("80")>  _
        Public Property num_cFileName() As Decimal
            Get
                Return CType(Me("num_cFileName"), Decimal)
            End Get
            Set
                Me("num_cFileName") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("False")>  _
        Public Property chk_cFileExt() As Boolean
            Get
                Return CType(Me("chk_cFileExt"), Boolean)
            End Get
            Set
                Me("chk_cFileExt") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("False")>  _
        Public Property chk_cDateTime() As Boolean
            Get
                Return CType(Me("chk_cDateTime"), Boolean)
            End Get
            Set
                Me("chk_cDateTime") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("False")>  _
        Public Property chk_cZipArchives() As Boolean
            Get
                Return CType(Me("chk_cZipArchives"), Boolean)
            End Get
            Set
                Me("chk_cZipArchives") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("True")>  _
        Public Property chk_mTitle() As Boolean
            Get
                Return CType(Me("chk_mTitle"), Boolean)
            End Get
            Set
                Me("chk_mTitle") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("80")>  _
        Public Property num_mTitle() As Decimal
            Get
                Return CType(Me("num_mTitle"), Decimal)
            End Get
            Set
                Me("num_mTitle") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("False")>  _
        Public Property chk_mArtist() As Boolean
            Get
                Return CType(Me("chk_mArtist"), Boolean)
            End Get
            Set
                Me("chk_mArtist") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("80")>  _
        Public Property num_mArtist() As Decimal
            Get
                Return CType(Me("num_mArtist"), Decimal)
            End Get
            Set
                Me("num_mArtist") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("False")>  _
        Public Property chk_mAlbum() As Boolean
            Get
                Return CType(Me("chk_mAlbum"), Boolean)
            End Get
            Set
                Me("chk_mAlbum") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("80")>  _
        Public Property num_mAlbum() As Decimal
            Get
                Return CType(Me("num_mAlbum"), Decimal)
            End Get
            Set
                Me("num_mAlbum") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("True")>  _
        Public Property chk_sFileName() As Boolean
            Get
                Return CType(Me("chk_sFileName"), Boolean)
            End Get
            Set
                Me("chk_sFileName") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("80")>  _
        Public Property num_sFileName() As Decimal
            Get
                Return CType(Me("num_sFileName"), Decimal)
            End Get
            Set
                Me("num_sFileName") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("False")>  _
        Public Property chk_sFileExt() As Boolean
            Get
                Return CType(Me("chk_sFileExt"), Boolean)
            End Get
            Set
                Me("chk_sFileExt") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("False")>  _
        Public Property chk_sFileSize() As Boolean
            Get
                Return CType(Me("chk_sFileSize"), Boolean)
            End Get
            Set
                Me("chk_sFileSize") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("False")>  _
        Public Property chk_sDateTime() As Boolean
            Get
                Return CType(Me("chk_sDateTime"), Boolean)
            End Get
            Set
                Me("chk_sDateTime") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("")>  _
        Public Property txt_pPattern() As String
            Get
                Return CType(Me("txt_pPattern"), String)
            End Get
            Set
                Me("txt_pPattern") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("False")>  _
        Public Property chk_pFileExt() As Boolean
            Get
                Return CType(Me("chk_pFileExt"), Boolean)
            End Get
            Set
                Me("chk_pFileExt") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("False")>  _
        Public Property chk_pFileSize() As Boolean
            Get
                Return CType(Me("chk_pFileSize"), Boolean)
            End Get
            Set
                Me("chk_pFileSize") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("False")>  _
        Public Property chk_pDateTime() As Boolean
            Get
                Return CType(Me("chk_pDateTime"), Boolean)
            End Get
            Set
                Me("chk_pDateTime") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("False")>  _
        Public Property PreviewOrientation() As Boolean
            Get
                Return CType(Me("PreviewOrientation"), Boolean)
            End Get
            Set
                Me("PreviewOrientation") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("False")>  _
        Public Property ShowExclusion() As Boolean
            Get
                Return CType(Me("ShowExclusion"), Boolean)
            End Get
            Set
                Me("ShowExclusion") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("False")>  _
        Public Property ShowFilters() As Boolean
            Get
                Return CType(Me("ShowFilters"), Boolean)
            End Get
            Set
                Me("ShowFilters") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("False")>  _
        Public Property ShowSearchEngine() As Boolean
            Get
                Return CType(Me("ShowSearchEngine"), Boolean)
            End Get
            Set
                Me("ShowSearchEngine") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("False")>  _
        Public Property ShowSearchPanel() As Boolean
            Get
                Return CType(Me("ShowSearchPanel"), Boolean)
            End Get
            Set
                Me("ShowSearchPanel") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("False")>  _
        Public Property ShowPreviewPanel() As Boolean
            Get
                Return CType(Me("ShowPreviewPanel"), Boolean)
            End Get
            Set
                Me("ShowPreviewPanel") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("False")>  _
        Public Property AlwaysOnTop() As Boolean
            Get
                Return CType(Me("AlwaysOnTop"), Boolean)
            End Get
            Set
                Me("AlwaysOnTop") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("LightYellow")>  _
        Public Property GroupColor1() As System.Drawing.Color
            Get
                Return CType(Me("GroupColor1"), System.Drawing.Color)
            End Get
            Set
                Me("GroupColor1") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("LightCyan")>  _
        Public Property GroupColor2() As System.Drawing.Color
            Get
                Return CType(Me("GroupColor2"), System.Drawing.Color)
            End Get
            Set
                Me("GroupColor2") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("1")>  _
        Public Property FileSizeFormat() As Integer
            Get
                Return CType(Me("FileSizeFormat"), Integer)
            End Get
            Set
                Me("FileSizeFormat") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("0")>  _
        Public Property SelectedSkin() As Integer
            Get
                Return CType(Me("SelectedSkin"), Integer)
            End Get
            Set
                Me("SelectedSkin") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("100")>  _
        Public Property PHeight() As Integer
            Get
                Return CType(Me("PHeight"), Integer)
            End Get
            Set
                Me("PHeight") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("100")>  _
        Public Property PWidth() As Integer
            Get
                Return CType(Me("PWidth"), Integer)
            End Get
            Set
                Me("PWidth") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("False")>  _
        Public Property chk_dSendtoRecycleBin() As Boolean
            Get
                Return CType(Me("chk_dSendtoRecycleBin"), Boolean)
            End Get
            Set
                Me("chk_dSendtoRecycleBin") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("False")>  _
        Public Property chk_dRemoveEmptyFolders() As Boolean
            Get
                Return CType(Me("chk_dRemoveEmptyFolders"), Boolean)
            End Get
            Set
                Me("chk_dRemoveEmptyFolders") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("False")>  _
        Public Property chk_dRespondWithYes() As Boolean
            Get
                Return CType(Me("chk_dRespondWithYes"), Boolean)
            End Get
            Set
                Me("chk_dRespondWithYes") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("False")>  _
        Public Property chk_dSaveLog() As Boolean
            Get
                Return CType(Me("chk_dSaveLog"), Boolean)
            End Get
            Set
                Me("chk_dSaveLog") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("")>  _
        Public Property txt_dLog() As String
            Get
                Return CType(Me("txt_dLog"), String)
            End Get
            Set
                Me("txt_dLog") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("False")>  _
        Public Property chk_mRespondWithYes() As Boolean
            Get
                Return CType(Me("chk_mRespondWithYes"), Boolean)
            End Get
            Set
                Me("chk_mRespondWithYes") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("False")>  _
        Public Property chk_mOpenFile() As Boolean
            Get
                Return CType(Me("chk_mOpenFile"), Boolean)
            End Get
            Set
                Me("chk_mOpenFile") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("False")>  _
        Public Property chk_mRemoveEmpty() As Boolean
            Get
                Return CType(Me("chk_mRemoveEmpty"), Boolean)
            End Get
            Set
                Me("chk_mRemoveEmpty") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("False")>  _
        Public Property chk_mCopyDirStructure() As Boolean
            Get
                Return CType(Me("chk_mCopyDirStructure"), Boolean)
            End Get
            Set
                Me("chk_mCopyDirStructure") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("False")>  _
        Public Property chk_mSaveLog() As Boolean
            Get
                Return CType(Me("chk_mSaveLog"), Boolean)
            End Get
            Set
                Me("chk_mSaveLog") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("")>  _
        Public Property txt_mLog() As String
            Get
                Return CType(Me("txt_mLog"), String)
            End Get
            Set
                Me("txt_mLog") = value
            End Set
        End Property

        <UserScopedSetting(), DefaultSettingValue("")>  _
        Public Property txt_mMoveLoc() As String
            Get
                Return CType(Me("txt_mMoveLoc"), String)
            End Get
            Set
                Me("txt_mMoveLoc") = value
            End Set
        End Property
    End Class
End Namespace

''' <summary>
''' A dialog that adds the typed prefix or postfix to the name of every marked row in
''' DupesFrm.DupesDb, renaming each file on disk and then updating that row. On load it restores
''' both text boxes and the radio choice from saved settings. The radio handlers switch which text
''' box is enabled and refresh the sample label. Start and Cancel both save the current choices
''' before closing, so the next opening shows them again.
''' </summary>
Public Class RenameFrm

    Dim CancelAction As Boolean


#Region " Initialization "
    Public Sub New()
        MyBase.New()
        CancelAction = False
        InitializeComponent()
        ' btn_Start_Click has no Handles clause, so this line is its only wiring; without it the
        ' Start button does nothing.
        AddHandler btn_start.Click, AddressOf btn_Start_Click
    End Sub
#End Region
#Region " event handlers "
    Private Sub txt_PreFix_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_PreFix.TextChanged
        ' The sample puts the prefix before a placeholder name, so the prefix "_" shows
        ' "_song.mp3".
        Me.lbl_Sample.Text = Me.txt_PreFix.Text & "song.mp3"
    End Sub
    Private Sub txt_PostFix_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_PostFix.TextChanged
        Me.lbl_Sample.Text = "song" & Me.txt_PostFix.Text & ".mp3"
    End Sub
    Private Sub opt_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opt_1.CheckedChanged
        Me.txt_PreFix.Enabled = True
        Me.txt_PostFix.Enabled = False
        Me.lbl_Sample.Text = Me.txt_PreFix.Text & "song.mp3"
        Me.txt_PreFix.Focus()
    End Sub
    Private Sub opt_2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opt_2.CheckedChanged
        Me.txt_PreFix.Enabled = False
        Me.txt_PostFix.Enabled = True
        Me.lbl_Sample.Text = "song" & Me.txt_PostFix.Text & ".mp3"
        Me.txt_PostFix.Focus()
    End Sub
    Private Sub renameFrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.txt_PreFix.Text = GetSetting("RalreLor", "RenPre", "PFix", "_")
        Me.txt_PostFix.Text = GetSetting("RalreLor", "RenPost", "PFix", "_")

        ' Both options are stored as the text of a Boolean and read back with CBool; the defaults
        ' make prefix mode the choice on first use.
        Me.opt_1.Checked = CBool(GetSetting("RalreLor", "RenNum", "Fixed", CStr(True)))
        Me.opt_2.Checked = CBool(GetSetting("RalreLor", "RenNum", "Sequence", CStr(False)))

        If Me.opt_1.Checked Then
            Me.lbl_Sample.Text = Me.txt_PreFix.Text & "song.mp3"
        Else
            Me.lbl_Sample.Text = "song" & Me.txt_PostFix.Text & ".mp3"
        End If
    End Sub
#End Region
#Region "routines"
    Private Sub SaveSettingToReg()
        SaveSetting("RalreLor", "RenNum", "Fixed", CStr(Me.opt_1.Checked))
        SaveSetting("RalreLor", "RenNum", "Sequence", CStr(Me.opt_2.Checked))
        SaveSetting("RalreLor", "RenPre", "PFix", Me.txt_PreFix.Text)
        SaveSetting("RalreLor", "RenPost", "PFix", Me.txt_PostFix.Text)
    End Sub
    ''' <summary>
    ''' Renames every marked file with the prefix or the postfix, as lbl_Sample shows, and keeps
    ''' its row in step.
    ''' </summary>
    Private Sub btn_Start_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim NewName As String
        SaveSettingToReg()
        For Each row As DataRow In DupesFrm.DupesDb.Select("Marked <> 0")
            If opt_1.Checked Then
                NewName = Me.txt_PreFix.Text & row("Name")
            Else
                ' Name excludes the extension, so the postfix lands before it: Name "song", Ext
                ' ".mp3" and postfix "_" give "song_.mp3".
                NewName = row("Name") & Me.txt_PostFix.Text
            End If
            ' If Move throws, the loop stops, leaving earlier rows renamed and this row unchanged.
            IO.File.Move(CStr(row("FullName")), row("Folder") & "\" & NewName & row("Ext"))
            row("Name") = NewName
            row("FullName") = row("Folder") & "\" & NewName & row("Ext")
        Next
        Me.Close()
    End Sub

    Private Sub btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Cancel.Click
        ' Cancel keeps the typed choices too, though no file is renamed.
        SaveSettingToReg()
        CancelAction = True
        Me.Close()
    End Sub
#End Region
End Class

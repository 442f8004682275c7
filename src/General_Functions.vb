''' <summary>
''' Shows modal MsgFrm alerts for the application. NewMsgBox maps a few fixed message keys to a
''' title, icon, text and button layout, and shows any other string verbatim. Each branch creates
''' its own form, blocks on ShowDialog, then disposes it, so no form outlives a call. Only the
''' duplicate-entry prompt reports the user's choice back to the caller.
''' </summary>
Module General_Functions
#Region " NewMsgBox "
    Public Function NewMsgBox(ByVal Message As String, Optional ByVal Counter As Integer = 0) As Boolean
        Dim msg As MsgFrm
        ' Message is matched as a whole string against the known keys. Any other text falls to
        ' Case Else and is shown as the label itself.
        Select Case Message
            Case "Windows validation failed"
                msg = New MsgFrm
                msg.Text = "Validation Error"
                msg.PictureBox1.Image = My.Resources.alert2
                msg.lbl_Msg.Text = "Windows validation failed, Please try again!"
                msg.btn_Buy.Visible = True
                ' ShowDialog blocks until the form closes, so Dispose runs only after the user
                ' dismisses it. The dialog result is ignored here.
                msg.ShowDialog()
                msg.Dispose()
            Case "Could not update database"
                msg = New MsgFrm
                msg.Text = "Error"
                msg.PictureBox1.Image = My.Resources.alert2
                msg.lbl_Msg.Text = Counter & "Could not update the database!"
                msg.btn_Buy.Visible = True
                msg.ShowDialog()
                msg.Dispose()
            Case "Video Added Successfully"
                msg = New MsgFrm
                msg.Text = "Video Added Successfully"
                msg.PictureBox1.Image = My.Resources.alert2
                msg.lbl_Msg.Text = "This video has been added to your personal library!"
                msg.btn_Buy.Visible = True
                msg.ShowDialog()
                msg.Dispose()
            Case "Already exists"
                msg = New MsgFrm
                msg.Text = "Duplicate Entry"
                msg.PictureBox1.Image = My.Resources.alert1
                msg.lbl_Msg.Text = "This video is already in your personal library!"
                msg.btn_Buy.Text = "Undo Changes"
                msg.btn_OK.Text = "Continue"
                msg.btn_Buy.Visible = True
                Dim Result As DialogResult = msg.ShowDialog
                msg.Dispose()
                ' This is the only branch that can return True, when the dialog closes with
                ' Cancel. Which button produces Cancel is set inside MsgFrm.
                Return Result = DialogResult.Cancel
            Case "Server Error"
                msg = New MsgFrm
                msg.Text = "Server Error"
                msg.PictureBox1.Image = My.Resources.alert1
                msg.lbl_Msg.Text = "Could not contact the server"
                msg.btn_Buy.Visible = False
                msg.ShowDialog()
                msg.Dispose()
            Case Else
                msg = New MsgFrm
                msg.Text = "Alert"
                msg.PictureBox1.Image = My.Resources.alert1
                msg.lbl_Msg.Text = Message
                msg.btn_Buy.Visible = False
                msg.ShowDialog()
                msg.Dispose()
        End Select
        Return False
    End Function
#End Region

End Module

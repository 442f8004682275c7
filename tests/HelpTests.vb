Imports System.Reflection
Imports Duplicate_Finder_2009

Public Class HelpTests
    ''' <summary>
    ''' As Answering, but each modal window is read and answered by show; by default its text and
    ''' the text of a MsgBox (Mono keeps it in msgbox_text, in no control), answered OK.
    ''' </summary>
    Private Function Seen(ByVal a As Action, Optional ByVal show As Func(Of Form, String) = Nothing) As List(Of String)
        Dim l As New List(Of String)
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each m As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal AndAlso x.Visible AndAlso x.DialogResult = DialogResult.None).ToArray
                                   If show IsNot Nothing Then l.Add(show(m)) : Continue For
                                   l.Add(m.Text & "|" & CStr(m.GetType.GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)?.GetValue(m)))
                                   m.DialogResult = DialogResult.OK
                               Next
                           End Sub
        t.Start()
        Try
            a()
        Finally
            t.Stop()
        End Try
        Return l
    End Function

    ''' <summary>Runs a link job with no URL opener on the PATH, so nothing can leave this machine.</summary>
    Private Function LinkFails(ByVal a As Action) As Exception
        Dim p = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", NewFolder())
        Try
            a()
            Return Nothing
        Catch ex As Exception
            Return If(TypeOf ex Is TargetInvocationException, ex.InnerException, ex)
        Finally
            Environment.SetEnvironmentVariable("PATH", p)
        End Try
    End Function

    <Fact>
    Public Sub ErrorLogKeepsRowsShowsDetailsAndMailsThem()
        Dim box = Environment.GetEnvironmentVariable("SMTP_SINK_DIR")
        Assert.True(Directory.Exists(box), "SMTP sink folder (SMTP_SINK_DIR) missing")
        Dim f = StartMain()
        Dim log = Duplicate_Finder_2009.My.MyProject.Forms.ErrorLog
        Try
            CallMember(f, "ResetCounters") ' empties the log
            Dim zip = Path.Combine(NewFolder(), "gone.zip")
            Dim zip2 = zip & "2"
            CallMember(f, "GetZipDetails", zip) ' its Catch writes a row
            CallMember(f, "GetZipDetails", zip2)
            Assert.Equal(2, log.err_lst.RowCount)
            Dim r = log.err_lst.Rows(0).Cells
            Assert.Equal({"53", zip, "Cycles.Zip"}, {r(0).Value, r(1).Value, r(2).Value})
            Assert.Contains("FileNotFoundException", CStr(r(3).Value))
            Assert.StartsWith("Error Log|", Seen(Sub() Click(f, "m_ErrorLog_Click_1")).Single)
            log.Show()
            log.KryptonButton2.PerformClick() ' "More details about errors"
            Assert.True(log.cErrLog.Visible)
            Dim before = Directory.GetFiles(box)
            Assert.EndsWith("|done", Seen(Sub() log.KryptonButton1.PerformClick()).Single)
            Dim mail = File.ReadAllText(Directory.GetFiles(box).Except(before).Single)
            Assert.Contains("Subject: ERROR report", mail)
            Assert.Contains(zip & "'", mail) ' all rows, one message
            Assert.Contains(zip2 & "'", mail)
            log.err_lst.Rows.Clear() ' an empty log sends nothing and says nothing
            before = Directory.GetFiles(box)
            Assert.Empty(Seen(Sub() log.KryptonButton1.PerformClick()))
            Assert.Equal(before, Directory.GetFiles(box))
        Finally
            log.Close()
            CloseMain()
        End Try
    End Sub

    <Fact>
    Public Sub NewMsgBoxShowsEachCaseWithItsPictureAndButtons()
        Dim f = StartMain()
        Try
            ' Reads the window, clicks btn_Buy when shown, then OK if it is still open.
            Dim show As Func(Of Form, String) =
                Function(x)
                    Dim m = DirectCast(x, MsgFrm)
                    Dim s = String.Join("|", m.Text, m.lbl_Msg.Text, m.btn_Buy.Text, m.btn_Buy.Visible, m.PictureBox1.Image IsNot Nothing)
                    If m.btn_Buy.Visible Then s &= "|" & If(LinkFails(Sub() m.btn_Buy.PerformClick())?.GetType.Name, "") & "|" & If(m.Visible, "open", "closed")
                    If m.Visible Then m.btn_OK.PerformClick()
                    Return s
                End Function
            Dim r As Boolean
            ' "Buy Now!" goes to Buy Now (whose hidden address stops it) and leaves the window open.
            Assert.Equal({"Validation Error|Windows validation failed, Please try again!|Buy Now!|True|True|Win32Exception|open"}, Seen(Sub() r = NewMsgBox("Windows validation failed"), show))
            Assert.Equal({"Error|3Could not update the database!|Buy Now!|True|True|Win32Exception|open"}, Seen(Sub() r = NewMsgBox("Could not update database", 3), show))
            Assert.Equal({"Video Added Successfully|This video has been added to your personal library!|Buy Now!|True|True|Win32Exception|open"}, Seen(Sub() r = NewMsgBox("Video Added Successfully"), show))
            Assert.False(r)
            ' "Undo Changes" closes it as Cancel, the only case that answers True.
            Assert.Equal({"Duplicate Entry|This video is already in your personal library!|Undo Changes|True|True||closed"}, Seen(Sub() r = NewMsgBox("Already exists"), show))
            Assert.True(r)
            Assert.Equal({"Server Error|Could not contact the server|Buy Now!|False|True"}, Seen(Sub() r = NewMsgBox("Server Error"), show))
            Assert.Equal({"Alert|Any other text|Buy Now!|False|True"}, Seen(Sub() r = NewMsgBox("Any other text"), show))
            Assert.False(r)
        Finally
            CloseMain()
        End Try
    End Sub

    <Fact>
    Public Sub AboutShowsVersionAndNagCountsDownAndClosesButLoadSkipsIt()
        Dim version = "Version: " & GetType(DupesFrm).Assembly.GetName.Version.ToString
        Dim f As DupesFrm = Nothing
        ' Evaluation stand-in (ExpirationDays_Enabled, EvaluationMode): Load takes the branch
        ' without the nag; the licence entry (empty) is not DecryptString(14340).
        Dim opened = Seen(Sub() f = StartMain())
        Try
            Assert.Empty(opened)
            Assert.Equal("14644", f.Text)
            Assert.False(f.m_BuyNow.Available)
            Assert.Contains("|" & version & "|", Answering(Sub() Click(f, "m_AboutUs_Click")).Single)
            Dim n As New NagFrm
            n.Show()
            n.Timer1.Stop() ' the test ticks it
            Assert.Equal(version, n.lblVersion.Text)
            For i = 1 To 9
                Click(n, "Timer1_Tick")
            Next
            Assert.Equal("Try Now (please wait9 seconds)", n.btn_try.Text)
            Assert.True(n.Visible)
            Click(n, "Timer1_Tick")
            Assert.True(n.IsDisposed) ' closed itself on the tenth tick
            n = New NagFrm
            n.Show()
            Assert.IsType(Of ComponentModel.Win32Exception)(LinkFails(Sub() n.btn_BuyNow.PerformClick())) ' to Buy Now
            n.btn_try.PerformClick()
            Assert.True(n.IsDisposed)
        Finally
            CloseMain()
        End Try
    End Sub

    <Fact>
    Public Sub LicenceIsNotDeactivatedOrReactivatedAndHardwareIdFollowsTheMachine()
        Dim f = StartMain()
        Try
            Assert.StartsWith("De-Activating Active License|", Seen(Sub() Click(f, "m_DeActivate_Click")).Single)
            Dim d = Duplicate_Finder_2009.My.MyProject.Forms.De_Activate_Frm
            d.TextBox1.Text = "x"
            ' The stand-in refuses (no deactivation data), yet the fixed wording claims success.
            Assert.EndsWith("|Product License was de-activated successfully", Seen(Sub() Click(d, "btn_start_Click")).Single)
            Assert.Equal("", d.TextBox1.Text)
            d.TextBox2.Text = "ANY-CODE"
            Assert.EndsWith("|The license has been reactivated successfully: False", Seen(Sub() Click(d, "KryptonButton1_Click")).Single)
            Click(f, "ShowHardwareIDToolStripMenuItem_Click")
            Dim h = Duplicate_Finder_2009.My.MyProject.Forms.Form2
            Assert.True(h.Visible)
            Assert.Equal("", h.txt.Text)
            h.KryptonCheckBox1.Checked = True
            Dim id = h.txt.Text
            Assert.Equal(Cryptography.LicenseManager.ComputeMd5Fingerprint(True, False, False, False, False, False), id)
            h.KryptonCheckBox1.Checked = False
            h.KryptonCheckBox1.Checked = True
            Assert.Equal(id, h.txt.Text) ' same boxes, same id
            h.KryptonCheckBox6.Checked = True
            Assert.Equal(id, h.txt.Text) ' the six flags are not used (LicenseManager's own note)
            h.Close()
        Finally
            CloseMain()
        End Try
    End Sub

    <Fact>
    Public Sub HelpLinksStopAtTheirHiddenAddressesAndManualSaysWhenMissing()
        Dim f = StartMain()
        Try
            ' Each starts Process.Start(DecryptString(n)): no such file or page, so it throws.
            For Each h In {"m_Register_Click", "m_BuyNow_Click", "m_faq_Click", "m_CheckUpdate_Click", "m_CreateTicket_Click"}
                Assert.IsType(Of ComponentModel.Win32Exception)(LinkFails(Sub() Click(f, h)))
            Next
            Dim pdf = Application.StartupPath & "\Duplicate Finder User Manual.pdf"
            Assert.Equal({"Error|Sorry Unable to open User Manual/ HelpFile at " & vbNewLine & pdf}, Seen(Sub() Click(f, "m_UserManual_Click")))
        Finally
            CloseMain()
        End Try
    End Sub
End Class

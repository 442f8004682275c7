Imports System.Reflection
Imports Duplicate_Finder_2009

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Opens the program's own forms as the program does (My.Forms default instances), reaches their
''' private members by reflection, and answers the modal windows a job opens.
''' </summary>
Module TestSupport
    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic

    ''' <summary>The main window, loaded as at the program's start.</summary>
    Function StartMain() As DupesFrm
        Duplicate_Finder_2009.My.MyProject.Forms.DupesFrm = Nothing
        Dim f As DupesFrm = Duplicate_Finder_2009.My.MyProject.Forms.DupesFrm
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    Sub CloseMain()
        Duplicate_Finder_2009.My.MyProject.Forms.DupesFrm.Close()
        Duplicate_Finder_2009.My.MyProject.Forms.DupesFrm = Nothing
    End Sub

    ''' <summary>
    ''' Scans a folder with the project's ScanPath, sorts the rows as the test chooses (the
    ''' program's own sort expression is hidden) and hands them on as BackgroundWorker2 does; the
    ''' tags are read as BackgroundWorker1_RunWorkerCompleted does.
    ''' </summary>
    Function RunScan(ByVal f As DupesFrm, ByVal folder As String, ByVal sort As String) As DataTable
        CallMember(f, "ResetCounters")
        CallMember(f, "ScanPath", folder, "*.*")
        If f.opt_MusicDuplicates.Checked Then CallMember(f, "UpdateMp3WmaTags")
        f.BackgroundWorker2.RunWorkerAsync(CType(Member(f, "FilesDb"), DataTable).Select("", sort))
        WaitFor(Function() Not f.BackgroundWorker2.IsBusy AndAlso Not f.BackgroundWorker3.IsBusy AndAlso f.ResultList.DataSource IsNot Nothing)
        Return f.DupesDb
    End Function

    Function NewFolder() As String
        Dim d As String = Path.Combine(Path.GetTempPath(), "dupes" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(d)
        Return d
    End Function

    Function Member(ByVal target As Object, ByVal name As String) As Object
        Dim t As Type = target.GetType
        Do
            Dim f As FieldInfo = t.GetField(name, Flags)
            If f IsNot Nothing Then Return f.GetValue(target)
            Dim p As PropertyInfo = t.GetProperty(name, Flags)
            If p IsNot Nothing Then Return p.GetValue(target, Nothing)
            t = t.BaseType
        Loop
    End Function

    Sub SetMember(ByVal target As Object, ByVal name As String, ByVal value As Object)
        target.GetType.GetField(name, Flags).SetValue(target, value)
    End Sub

    Function CallMember(ByVal target As Object, ByVal name As String, ParamArray args() As Object) As Object
        Return target.GetType.GetMethod(name, Flags).Invoke(target, args)
    End Function

    ''' <summary>Runs a handler that takes (sender, EventArgs).</summary>
    Sub Click(ByVal target As Object, ByVal handler As String)
        CallMember(target, handler, Nothing, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Runs the action while a timer answers every modal window that it opens with the given
    ''' button, and gives back the texts those windows showed.
    ''' </summary>
    Function Answering(ByVal action As Action, Optional ByVal answer As DialogResult = DialogResult.OK) As List(Of String)
        Dim seen As New List(Of String)
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray
                                   If f.Modal Then
                                       seen.Add(f.Text & "|" & String.Join("|", AllTexts(f)))
                                       f.DialogResult = answer
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            action()
        Finally
            t.Stop()
        End Try
        Return seen
    End Function

    Private Function AllTexts(ByVal c As Control) As IEnumerable(Of String)
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x.Text}.Concat(AllTexts(x)))
    End Function

    ''' <summary>Lets the form's events run until the condition holds (ten seconds at most).</summary>
    Sub WaitFor(ByVal condition As Func(Of Boolean))
        Dim until As Date = Now.AddSeconds(10)
        Do Until condition() OrElse Now > until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Assert.True(condition(), "timed out")
    End Sub
End Module

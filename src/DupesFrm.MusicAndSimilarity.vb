' Finds duplicate music rows by fuzzy comparison of their Title, Artist and Album text, and
' supplies the string helpers for that comparison. SearchMp3orWma compares every pair of rows and
' scores each checked field with GetSimilarity, which turns the case-insensitive edit distance
' from ComputeDistance into a 0–100 percentage. Matching rows are handed to AddToList under a
' shared group number, while the form-level vGrp, vDupesCnt and vDupesSize keep growing across
' calls. MatchPattern separately compares two strings after cutting a leading and trailing part
' defined by the pattern text box.
Option Strict Off
Option Explicit On
Imports ComponentFactory.Krypton.Toolkit
Imports IntelliLock.Licensing

Partial Public Class DupesFrm
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm



    Private Sub SearchMp3orWma(ByVal vTable() As DataRow)
        Dim I, X As Integer
        Dim Dupes As Boolean
        Dim vFirst As Boolean
        Dim tfiletot, vCnt As Short
        Dim vHit() As Boolean
        Dim vSimilarity As Integer

        ' Both music and pattern options are disabled, and the search ends, when the first
        ' license-information entry is empty for a restricted trial in evaluation mode or for a
        ' licensed copy.
        If EvaluationMonitor.CurrentLicense.TrialRestricted Then
            If EvaluationMonitor.CurrentLicense.LicenseStatus = LicenseStatus.EvaluationMode Then
                If EvaluationMonitor.CurrentLicense.LicenseInformation.GetByIndex(0).ToString = "" Then
                    Me.opt_MusicDuplicates.Enabled = False
                    Me.opt_PatternDuplicates.Enabled = False
                    Exit Sub
                End If
            End If
        ElseIf EvaluationMonitor.CurrentLicense.LicenseStatus = LicenseStatus.Licensed Then
            If EvaluationMonitor.CurrentLicense.LicenseInformation.GetByIndex(0).ToString = "" Then
                Me.opt_MusicDuplicates.Enabled = False
                Me.opt_PatternDuplicates.Enabled = False
                Exit Sub
            End If
        End If

        vCnt = 0

        ' ReDim takes an upper bound, so vHit has one slot more than there are rows. A row is
        ' marked once it joins a group, so each row is placed in at most one group.
        ReDim vHit(vTable.Length)

        ' Forcing Title on guarantees vCnt is at least 1, so the averaging division further down
        ' never divides by zero.
        If Not Me.chk_mTitle.Checked And Not Me.chk_mArtist.Checked And Not Me.chk_mAlbum.Checked Then
            Me.chk_mTitle.Checked = True
        End If

        If Me.chk_mTitle.Checked Then vCnt = vCnt + 1
        If Me.chk_mArtist.Checked Then vCnt = vCnt + 1
        If Me.chk_mAlbum.Checked Then vCnt = vCnt + 1

        ' The outer loop stops one row early because the last row has no later partner to compare
        ' with.
        For I = 0 To vTable.Length - 2
            vFirst = True

            'search for files to match
            For X = I + 1 To vTable.Length - 1
                vCurrentNo = X
                tfiletot = 0
                Dupes = True

                If vHit(I) Or vHit(X) Then Continue For

                ' Fields are scored in the order Title, Artist, Album. After one falls below its
                ' threshold, Dupes is False and the remaining fields are not scored.
                If Me.chk_mTitle.Checked And Dupes Then
                    vSimilarity = GetSimilarity(vTable(I).Item("Title").ToString, vTable(X) _
                                                .Item("Title").ToString)

                    If vSimilarity < Me.txt_mTitle.Value Then Dupes = False
                    tfiletot = tfiletot + vSimilarity
                End If

                If Me.chk_mArtist.Checked And Dupes Then
                    vSimilarity = GetSimilarity(vTable(I).Item("Artist").ToString, vTable(X) _
                                                .Item("Artist").ToString)

                    If vSimilarity < Me.txt_mArtist.Value Then Dupes = False
                    tfiletot = tfiletot + vSimilarity
                End If

                If Me.chk_mAlbum.Checked And Dupes Then
                    vSimilarity = GetSimilarity(vTable(I).Item("Album").ToString, vTable(X) _
                                                .Item("Album").ToString)

                    If vSimilarity < Me.txt_mAlbum.Value Then Dupes = False
                    tfiletot = tfiletot + vSimilarity
                End If

                ' The score becomes the average over checked fields. For example, Title 90 and
                ' Artist 80 give 170 / 2 = 85, stored back into the Short.
                tfiletot = tfiletot / vCnt

                ' A later row that fails a threshold is skipped; the rows after it are still compared.
                If Not Dupes Then Continue For

                If vFirst Then
                    vFirst = False
                    vGrp = vGrp + 1
                    AddToList(vTable(I), "mTitle", vGrp, "")
                End If
                AddToList(vTable(X), CStr(tfiletot), vGrp, "")

                vDupesCnt = vDupesCnt + 1
                ' Only the partner rows add to the count and size, not the row that heads the
                ' group.
                vDupesSize = vDupesSize + vTable(X).Item("InternalSize")
                vHit(X) = True
            Next
        Next

    End Sub

    Private Function MatchPattern(ByVal S1 As String, ByVal S2 As String) As Boolean
        Dim vPos, vTail As Short
        Dim vPattern, vPart1, vPart2 As String

        vPart1 = ""
        vPart2 = ""
        vPattern = Me.txt_pPatern.Text

        ' cut everything before the pattern start
        vPos = 1
        If vPattern.StartsWith("") Then
            vPos = InStr(vPattern, "")
        End If

        ' Mid is 1-based, so vPos = 1 keeps the whole string.
        S1 = Trim(Mid(S1, vPos))
        S2 = Trim(Mid(S2, vPos))

        If Not vPattern.EndsWith("") Then
            vPart1 = S1
            vPart2 = S2
            Return vPart1 = vPart2
        End If

        ' cut everything after the pattern end
        vTail = Len(vPattern) - InStrRev(vPattern, "")

        ' vTail is how many pattern characters follow its last marker. The longer string loses
        ' vTail characters, and the shorter loses only what the length gap doesn't cover, so both
        ' end up the same length. With lengths 5 and 7 and vTail 4, the longer keeps 3 and the
        ' shorter loses 4 − 2 = 2, also keeping 3.
        If Len(S1) < S2.Length Then
            If Len(S2) - Len(S1) >= vTail Then
                vPart1 = S1
            Else
                vPos = vTail - (Len(S2) - Len(S1))
                If Len(S1) - vPos < 1 Then Return False
                vPart1 = Mid(S1, 1, S1.Length - vPos)
            End If

            If Len(S2) - vTail >= 1 Then
                vPart2 = Mid(S2, 1, Len(S2) - vTail)
            Else
                Return False
            End If
        ElseIf Len(S1) > Len(S2) Then
            If Len(S1) - vTail >= 1 Then
                vPart1 = Mid(S1, 1, Len(S1) - vTail)
            Else
                Return False
            End If

            If S1.Length - Len(S2) >= vTail Then
                vPart2 = S2
            Else
                vPos = vTail - (Len(S1) - Len(S2))
                If S2.Length - vPos >= 1 Then
                    vPart2 = Mid(S2, 1, Len(S2) - vPos)
                Else
                    Return False
                End If
            End If
        Else
            ' With equal lengths, both strings lose vTail characters, and a pair is rejected when
            ' nothing would remain.
            If S1.Length - vTail < 1 Then Return False
            If Len(S2) - vTail < 1 Then Return False

            vPart1 = Mid(S1, 1, Len(S1) - vTail)
            vPart2 = Mid(S2, 1, Len(S2) - vTail)
        End If

        Return vPart1 = vPart2

    End Function

    ''' <summary>
    ''' Computes the Levenshtein edit distance, with letter case ignored. For example, "Cat" and
    ''' "cart" give 1, for the one inserted r.
    ''' </summary>
    Private Function ComputeDistance(ByVal s As String, ByVal t As String) As Integer
        Dim n As Integer = Len(s)
        Dim m As Integer = Len(t)

        Dim d(,) As Integer
        ' matrix
        Dim i As Integer
        ' iterates through s
        Dim j As Integer
        ' iterates through t
        Dim Cost As Integer
        ' cost

        ReDim d(n + 1, m + 1)

        If n = 0 Then
            Return m
        End If

        If m = 0 Then
            Return n
        End If

        ' Row 0 and column 0 hold the cost of building each prefix from an empty string.
        For i = 0 To n Step 1

            d(i, 0) = i

        Next

        For j = 0 To m Step 1

            d(0, j) = j

        Next

        For i = 1 To n Step 1

            For j = 1 To m Step 1

                If LCase(t.Substring(j - 1, 1)) = LCase(s.Substring(i - 1, 1)) Then

                    Cost = 0

                Else

                    Cost = 1

                End If

                ' Each cell takes the cheapest of a deletion, an insertion, or a substitution,
                ' where a substitution is free when the letters match.
                d(i, j) = Min3(d(i - 1, j) + 1, d(i, j - 1) + 1, d(i - 1, j - 1) + Cost)

            Next

        Next

        Return d(n, m)

    End Function

    Private Function Min3(ByVal a As Integer, ByVal b As Integer, ByVal c As Integer) As _
        Integer

        Return Math.Min(Math.Min(a, b), c)

    End Function

    Private Function GetSimilarity(ByVal string1 As String, ByVal string2 As String) As _
        Integer

        Dim dis As Single
        Dim max As Single

        'the shortest & best explanation I have found is this:

        '1 - Accept as input two strings.

        '2 - Determine the minimum edit distance between these two strings.

        '3 - Output the maximum of the two string lengths, minus the edit 
        'distance, divided by the maximum of the two string lengths.

        If Len(Trim(string1)) = 0 Or Len(string2.Trim()) = 0 Then

            ' A blank field scores 0, so a pair with a blank checked field only passes when that
            ' field's threshold is 0 or less.
            Return 0

        End If

        dis = ComputeDistance(Trim(string1), Trim(string2))

        max = Len(Trim(string1))

        If max < Len(Trim(string2)) Then max = Len(Trim(string2))

        If max = 0 Then
            Return 100
        End If

        ' For example, "Beatles" and "Beetles" have distance 1 and max 7, giving 100 − 14.29 =
        ' 85.71, which CInt rounds to 86.
        Return CInt(100 - dis / max * 100)

    End Function

End Class

' Stands in for the IntelliLock licence runtime: always an evaluation copy, no key exists, nothing unlocks.
Namespace IntelliLock.Licensing
    Public Enum LicenseStatus
        Licensed
        EvaluationMode
    End Enum

    Public Enum LicenseLocation
        File
    End Enum

    Public Class License
        Public ReadOnly Property LicenseStatus As LicenseStatus = LicenseStatus.EvaluationMode
        Public ReadOnly Property ExpirationDays_Enabled As Boolean = True
        Public Shared ReadOnly Property TrialRestricted As Boolean = False ' Shared: read as License.TrialRestricted too
        Public ReadOnly Property LicenseInformation As New System.Collections.SortedList From {{"Name", ""}}
    End Class

    Public Class EvaluationMonitor
        Public Shared ReadOnly Property CurrentLicense As New License
    End Class

    Public Class License_DeActivator
        ' Refuses: no deactivation code and no reactivation.
        Public Shared Function DeactivateLicense(ByVal a As Boolean, ByVal b As Boolean, ByVal c As Boolean, ByVal d As Boolean, ByVal e As Boolean, ByVal f As Boolean) As String
            Return ""
        End Function

        Public Shared Function ReactivateLicense(ByVal code As String) As Boolean
            Return False
        End Function
    End Class
End Namespace

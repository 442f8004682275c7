' Stands in for the Windows Media Player control and its interop: a plain label that shows the file's name; nothing plays.
Namespace AxWMPLib
    Public Class AxWindowsMediaPlayer
        Inherits Label
        Public ReadOnly Property settings As New WMPLib.IWMPSettings
        Private u As String

        Public Property URL As String
            Get
                Return u
            End Get
            Set(ByVal value As String)
                u = value
                Text = value.Substring(value.LastIndexOfAny({"\"c, "/"c}) + 1)
            End Set
        End Property
    End Class
End Namespace

Namespace WMPLib
    Public Class IWMPSettings
        Public Property autoStart As Boolean
    End Class
End Namespace

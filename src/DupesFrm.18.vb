Imports WMPLib
Imports UltraID3Lib
Imports System.Collections.Generic
Imports System.Data.SqlClient
Imports Microsoft.Samples.MediaCatalog
Imports Microsoft.Samples.MediaCatalog.Utilities
Partial Public Class DupesFrm
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm

#Region "Initialisation"
#End Region

#Region "Events"

#Region "Drag and Drop Events"
#End Region

#Region "MenuItem and Drop List Boxes "

#End Region

#Region "Buttons"

#End Region

#Region "Form"
#End Region

#Region "Form Menu "
#End Region

#End Region

End Class

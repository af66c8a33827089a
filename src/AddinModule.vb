Imports ADHelpers.Outlook
Imports VirtualOffice.Outlook
Imports VirtualOffice.Updates
Imports AddinExpress.MSO

Imports Extensibility

Partial Public Class AddinModule
    Inherits AddinExpress.MSO.ADXAddinModule

#Region "Inspector Command Bar"
#End Region

#Region "Explorer Command Bar"
#End Region

#Region "Ribbon Explorer"
#End Region

End Class

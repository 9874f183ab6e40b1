''' <summary>
''' The data service that the client calls at OADataService.svc, over the entity sets of
''' OADataContext.
''' </summary>
Public Class OADataService
    Inherits System.Data.Services.DataService(Of Telerik.OpenAccess.Helper.OADataContext)

    ''' <summary>
    ''' Called once to set the service's rules: every entity set is open to every operation.
    ''' </summary>
    Public Shared Sub InitializeService(ByVal config As System.Data.Services.IDataServiceConfiguration)
        config.SetEntitySetAccessRule("*", System.Data.Services.EntitySetRights.All)
    End Sub
End Class

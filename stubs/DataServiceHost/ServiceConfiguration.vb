' Stand-in for the WCF Data Services runtime: the configuration handed to a service's InitializeService.
''' <summary>
''' Keeps the entity set rules that InitializeService sets; the other settings are kept as set.
''' </summary>
Public Class ServiceConfiguration
    Implements IDataServiceConfiguration

    Private ReadOnly rules As New Dictionary(Of String, EntitySetRights)

    ''' <summary>
    ''' The rule set for this entity set, else the rule set for "*", else none.
    ''' </summary>
    Public Function RightsFor(ByVal entitySet As String) As EntitySetRights
        Dim rights As EntitySetRights
        If Me.rules.TryGetValue(entitySet, rights) OrElse Me.rules.TryGetValue("*", rights) Then Return rights
        Return EntitySetRights.None
    End Function

    Public Sub SetEntitySetAccessRule(ByVal name As String, ByVal rights As EntitySetRights) Implements IDataServiceConfiguration.SetEntitySetAccessRule
        Me.rules(name) = rights
    End Sub

    Public Sub SetServiceOperationAccessRule(ByVal name As String, ByVal rights As ServiceOperationRights) Implements IDataServiceConfiguration.SetServiceOperationAccessRule
    End Sub

    Public Sub RegisterKnownType(ByVal type As Type) Implements IDataServiceConfiguration.RegisterKnownType
    End Sub

    Public Property MaxBatchCount() As Integer Implements IDataServiceConfiguration.MaxBatchCount
    Public Property MaxChangesetCount() As Integer Implements IDataServiceConfiguration.MaxChangesetCount
    Public Property MaxExpandCount() As Integer Implements IDataServiceConfiguration.MaxExpandCount
    Public Property MaxExpandDepth() As Integer Implements IDataServiceConfiguration.MaxExpandDepth
    Public Property MaxObjectCountOnInsert() As Integer Implements IDataServiceConfiguration.MaxObjectCountOnInsert
    Public Property MaxResultsPerCollection() As Integer Implements IDataServiceConfiguration.MaxResultsPerCollection
    Public Property UseVerboseErrors() As Boolean Implements IDataServiceConfiguration.UseVerboseErrors
End Class

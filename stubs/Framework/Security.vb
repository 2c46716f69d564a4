' Stand-in for the framework's security provider and policies (TORTERIO.DRARALIO, Secure.Interface).

Namespace Secure.Interface

    Public Interface ISecurityGroup
        ReadOnly Property Remark As String
    End Interface

    Public Interface ISecurityPolicy
        ReadOnly Property Group As ISecurityGroup
    End Interface

End Namespace

Namespace TORTERIO.DRARALIO

    Public Class DRARALIOSecurityGroup
        Implements Secure.Interface.ISecurityGroup
        Public Property Remark As String Implements Secure.Interface.ISecurityGroup.Remark
    End Class

    Public Class DRARALIOSecurityPolicy
        Implements Secure.Interface.ISecurityPolicy
        Public Property Group As Secure.Interface.ISecurityGroup Implements Secure.Interface.ISecurityPolicy.Group
        Public Property AllowRead As Boolean
        Public Property AllowWrite As Boolean
        Public Property GroupLevel As Integer = 9999
    End Class

    Public Class DRARALIOUser
        Public Property ID As Integer
        Public Property Name As String
    End Class

    Public Class DRARALIOSecurityProvider
        Public Shared Property CurrentUser As DRARALIOUser

        Public Shared Function GetInheritedSecPolicy(policyName As String) As DRARALIOSecurityPolicy
            Throw New NotImplementedException()
        End Function

        Public Shared Function GetInheritedSecPolicyProjectDependend(policyName As String, projectKey As Object) As DRARALIOSecurityPolicy
            Throw New NotImplementedException()
        End Function

        Public Shared Function GetSecurityPolicies(policyName As String) As Dictionary(Of Integer, DRARALIOSecurityPolicy)
            Throw New NotImplementedException()
        End Function
    End Class

End Namespace

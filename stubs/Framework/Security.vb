' Stand-in for the framework's security provider and policies (TORTERIO.DRARALIO, Secure.Interface), answered from the sec_* tables.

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

    ''' <summary>
    ''' Answers from the tables sec_user, sec_group, sec_membership and sec_policy of the active
    ''' project's data source: a user's policy for a name (and project key) merges the rows of all
    ''' the user's groups; no row means no rights and GroupLevel 9999.
    ''' </summary>
    Public Class DRARALIOSecurityProvider
        Public Shared Property CurrentUser As DRARALIOUser

        ''' <summary>Makes the user with this id the current user (name from sec_user).</summary>
        Public Shared Sub Login(userId As Integer)
            Dim dt = XMLStructure.XMLProject.ActiveProject.DefaultDataSource.RunQuery("select name from sec_user where id=@id", New Dictionary(Of String, Object) From {{"id", userId}})
            CurrentUser = New DRARALIOUser With {.ID = userId, .Name = If(dt.Rows.Count > 0, dt.Rows(0)(0).ToString(), "")}
        End Sub

        Private Shared Function PolicyRows(policyName As String, projectKey As Object) As DataTable
            Dim sql = "select g.id, coalesce(g.remark,'') as remark, p.allowread, p.allowwrite, p.grouplevel from sec_policy p " &
                "join sec_membership m on m.groupid=p.groupid join sec_group g on g.id=p.groupid " &
                "where m.userid=@u and p.policyname=@n and " & If(projectKey Is Nothing, "p.projectkey is null", "p.projectkey=@k") & " order by p.grouplevel"
            Return XMLStructure.XMLProject.ActiveProject.DefaultDataSource.RunQuery(sql, New Dictionary(Of String, Object) From {
                {"u", If(CurrentUser Is Nothing, -1, CurrentUser.ID)}, {"n", policyName}, {"k", If(projectKey, "").ToString()}})
        End Function

        Private Shared Function Merge(rows As IEnumerable(Of DataRow)) As DRARALIOSecurityPolicy
            Dim pol As New DRARALIOSecurityPolicy With {.Group = New DRARALIOSecurityGroup With {.Remark = ""}}
            For Each r In rows
                If pol.GroupLevel = 9999 Then pol.Group = New DRARALIOSecurityGroup With {.Remark = r("remark").ToString()}
                pol.AllowRead = pol.AllowRead OrElse CInt(r("allowread")) <> 0
                pol.AllowWrite = pol.AllowWrite OrElse CInt(r("allowwrite")) <> 0
                pol.GroupLevel = Math.Min(pol.GroupLevel, CInt(r("grouplevel")))
            Next
            Return pol
        End Function

        Public Shared Function GetInheritedSecPolicy(policyName As String) As DRARALIOSecurityPolicy
            Return Merge(PolicyRows(policyName, Nothing).Rows.Cast(Of DataRow)())
        End Function

        Public Shared Function GetInheritedSecPolicyProjectDependend(policyName As String, projectKey As Object) As DRARALIOSecurityPolicy
            Return Merge(PolicyRows(policyName, If(projectKey, "")).Rows.Cast(Of DataRow)())
        End Function

        ''' <summary>The user's project-independent policies of this name, one per group (key: group id).</summary>
        Public Shared Function GetSecurityPolicies(policyName As String) As Dictionary(Of Integer, DRARALIOSecurityPolicy)
            Return PolicyRows(policyName, Nothing).Rows.Cast(Of DataRow)().GroupBy(Function(r) CInt(r("id"))).ToDictionary(Function(g) g.Key, Function(g) Merge(g))
        End Function
    End Class

End Namespace

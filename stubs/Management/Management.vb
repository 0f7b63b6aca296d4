' Stand-in for WMI, which Mono lacks: its System.Management throws NotImplementedException and Visual
' Basic's GetObject("winmgmts:...") can't create the COM object. This assembly, named System.Management and
' not strong-named, is loaded in place of the framework's. It answers the two WMI classes the program asks
' for from this machine's real state: Win32_ComputerSystem (the host name and the domain it is configured
' with) and Win32_NetworkAdapterConfiguration (the adapters and their IPv4 and IPv6 addresses).
Imports System.Dynamic
Imports System.Net.NetworkInformation
Imports System.Text.RegularExpressions

Namespace System.Management

    Public Class ObjectQuery
        Public ReadOnly Property QueryString As String

        Public Sub New(query As String)
            QueryString = query
        End Sub
    End Class

    ''' <summary>One WMI instance: its properties by name (also as late-bound members) and its path.</summary>
    Public Class ManagementBaseObject
        Inherits DynamicObject
        Private ReadOnly properties As Dictionary(Of String, Object)
        Private ReadOnly path As String

        Friend Sub New(className As String, key As String, properties As Dictionary(Of String, Object))
            Me.properties = New Dictionary(Of String, Object)(properties, StringComparer.OrdinalIgnoreCase)
            path = "\\" & Environment.MachineName & "\root\cimv2:" & className & "." & key & "=" & properties(key).ToString()
        End Sub

        Default Public ReadOnly Property Item(name As String) As Object
            Get
                Return properties(name)
            End Get
        End Property

        Public Overrides Function TryGetMember(binder As GetMemberBinder, ByRef result As Object) As Boolean
            Return properties.TryGetValue(binder.Name, result)
        End Function

        Public Overrides Function ToString() As String
            Return path
        End Function
    End Class

    Public Class ManagementObject
        Inherits ManagementBaseObject

        Friend Sub New(className As String, key As String, properties As Dictionary(Of String, Object))
            MyBase.New(className, key, properties)
        End Sub
    End Class

    Public Class ManagementObjectCollection
        Inherits List(Of ManagementBaseObject)
    End Class

    Public Class ManagementObjectSearcher
        Private ReadOnly query As String

        Public Sub New(scope As String, query As String)
            Me.query = query
        End Sub

        Public Sub New(query As ObjectQuery)
            Me.query = query.QueryString
        End Sub

        ''' <summary>The instances of the class the query names that meet its WHERE condition.</summary>
        Public Function [Get]() As ManagementObjectCollection
            Dim result As New ManagementObjectCollection
            Dim m = Regex.Match(query, "FROM\s+(\w+)(?:\s+WHERE\s+(\w+)\s*=\s*(\w+))?", RegexOptions.IgnoreCase)
            For Each o In Instances(m.Groups(1).Value)
                If Not m.Groups(2).Success OrElse String.Equals(o(m.Groups(2).Value).ToString(), m.Groups(3).Value, StringComparison.OrdinalIgnoreCase) Then result.Add(o)
            Next
            Return result
        End Function

        Private Shared Iterator Function Instances(className As String) As IEnumerable(Of ManagementObject)
            Select Case className.ToLowerInvariant()
                Case "win32_computersystem"
                    Dim domain = IPGlobalProperties.GetIPGlobalProperties().DomainName
                    Yield New ManagementObject("Win32_ComputerSystem", "Name", New Dictionary(Of String, Object) From {
                        {"Name", Environment.MachineName}, {"WorkGroup", domain}, {"Domain", domain}})
                Case "win32_networkadapterconfiguration"
                    For Each nic In NetworkInterface.GetAllNetworkInterfaces()
                        If nic.NetworkInterfaceType = NetworkInterfaceType.Loopback Then Continue For
                        Dim ips = nic.GetIPProperties().UnicastAddresses.Select(Function(a) a.Address).
                            OrderBy(Function(a) a.AddressFamily).Select(Function(a) a.ToString()).ToArray()
                        Yield New ManagementObject("Win32_NetworkAdapterConfiguration", "Description", New Dictionary(Of String, Object) From {
                            {"Description", nic.Name}, {"IPEnabled", ips.Length > 0}, {"IPAddress", ips}})
                    Next
            End Select
        End Function
    End Class

    ''' <summary>What WMI scripting's GetObject("winmgmts:...") gives: a connection that runs WQL queries.</summary>
    Public Class SWbemServices
        Public Function ExecQuery(query As String) As ManagementObjectCollection
            Return New ManagementObjectSearcher(New ObjectQuery(query)).Get()
        End Function
    End Class

    ''' <summary>
    ''' Stand-in for Visual Basic's GetObject, which can't bind a "winmgmts:" moniker here. A file that
    ''' imports System.Management binds its GetObject calls to this one; other monikers go on to Visual Basic's.
    ''' </summary>
    Public Module WmiMoniker
        Public Function GetObject(Optional PathName As String = Nothing, Optional [Class] As String = Nothing) As Object
            If PathName IsNot Nothing AndAlso PathName.StartsWith("winmgmts:", StringComparison.OrdinalIgnoreCase) Then Return New SWbemServices
            Return Interaction.GetObject(PathName, [Class])
        End Function
    End Module
End Namespace

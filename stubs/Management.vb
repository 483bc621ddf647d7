' Stand-in for WMI (System.Management), whose searcher Mono does not implement: only the members
' that SystemInfo.vb calls. It answers "SELECT * FROM Class [WHERE Prop = Value]" from the
' repository file named by the environment variable WMI_REPOSITORY: blocks headed [Class], then
' Name=Value lines, one block an instance. Values come back as the text written.
Namespace Global.System.Management

    Public Class ManagementException
        Inherits SystemException
        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
    End Class

    Public Class ManagementObject
        Friend ReadOnly Properties As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

        ''' <summary>A property the instance lacks throws, as WMI does for a property its class lacks.</summary>
        Default Public ReadOnly Property Item(propertyName As String) As Object
            Get
                Dim value As String = Nothing
                If Not Properties.TryGetValue(propertyName, value) Then Throw New ManagementException("Not found: " & propertyName)
                Return value
            End Get
        End Property
    End Class

    Public Class ManagementObjectSearcher
        Private ReadOnly Query As Text.RegularExpressions.Match

        Public Sub New(scope As String, queryString As String)
            Query = Text.RegularExpressions.Regex.Match(queryString, "^\s*SELECT \* FROM (\w+)(?: WHERE (\w+) = '?([^']*?)'?)?\s*$", Text.RegularExpressions.RegexOptions.IgnoreCase)
            If Not Query.Success Then Throw New ManagementException("Invalid query: " & queryString)
        End Sub

        Public Function [Get]() As List(Of ManagementObject)
            Dim path = Environment.GetEnvironmentVariable("WMI_REPOSITORY")
            If String.IsNullOrEmpty(path) OrElse Not IO.File.Exists(path) Then Throw New ManagementException("Invalid namespace")
            Dim found As New List(Of ManagementObject)
            Dim current As ManagementObject = Nothing
            For Each line In IO.File.ReadAllLines(path)
                If line.StartsWith("[") Then
                    current = If(String.Equals(line.Trim("["c, "]"c, " "c), Query.Groups(1).Value, StringComparison.OrdinalIgnoreCase), New ManagementObject, Nothing)
                    If current IsNot Nothing Then found.Add(current)
                ElseIf current IsNot Nothing AndAlso line.Contains("=") Then
                    current.Properties(line.Substring(0, line.IndexOf("=")).Trim()) = line.Substring(line.IndexOf("=") + 1)
                End If
            Next
            If Query.Groups(2).Success Then
                found.RemoveAll(Function(instance) Not instance.Properties.ContainsKey(Query.Groups(2).Value) OrElse instance.Properties(Query.Groups(2).Value) <> Query.Groups(3).Value)
            End If
            Return found
        End Function
    End Class

End Namespace

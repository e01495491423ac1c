' Stand-in for the framework's System.Management (WMI), which Mono does not implement: only the members
' that FastAli calls. Win32_Processor has one instance, whose ProcessorId is built from the identifying
' entries of the first processor in /proc/cpuinfo, so that one machine always gives the same id.
Namespace System.Management

    Public Class ManagementClass
        ReadOnly path As String

        Public Sub New(path As String)
            Me.path = path
        End Sub

        Public Function GetInstances() As ManagementObjectCollection
            Dim instances As New List(Of ManagementObject)
            If path = "Win32_Processor" Then
                Dim processor As New ManagementObject()
                processor.Properties("ProcessorId") = New PropertyData With {.Value = ProcessorId()}
                instances.Add(processor)
            End If
            Return New ManagementObjectCollection(instances)
        End Function

        ''' <summary>The vendor, family, model and stepping (or their Arm counterparts) of the first processor.</summary>
        Private Shared Function ProcessorId() As String
            Dim keys = {"vendor_id", "cpu family", "model", "stepping",
                        "CPU implementer", "CPU architecture", "CPU variant", "CPU part", "CPU revision"}
            Dim entries As New Dictionary(Of String, String)
            For Each line In File.ReadLines("/proc/cpuinfo")
                If line.Trim() = "" Then Exit For
                Dim parts = line.Split({":"c}, 2)
                If parts.Length = 2 Then entries(parts(0).Trim()) = parts(1).Trim()
            Next
            Return String.Join("-", keys.Where(Function(k) entries.ContainsKey(k)).Select(Function(k) entries(k)))
        End Function
    End Class

    Public Class ManagementObject
        Public ReadOnly Property Properties As New Dictionary(Of String, PropertyData)
    End Class

    Public Class PropertyData
        Public Property Value As Object
    End Class

    Public Class ManagementObjectCollection
        Implements IEnumerable(Of ManagementObject)

        ReadOnly items As List(Of ManagementObject)

        Friend Sub New(items As List(Of ManagementObject))
            Me.items = items
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of ManagementObject) Implements IEnumerable(Of ManagementObject).GetEnumerator
            Return items.GetEnumerator()
        End Function

        Private Function GetEnumeratorUntyped() As Collections.IEnumerator Implements Collections.IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

End Namespace

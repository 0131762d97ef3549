' Stand-in for WMI (System.Management), which Mono does not implement: answers the Win32_Printer
' query from the machine's CUPS queues through libcups.
Imports System.Collections.Generic
Imports System.Runtime.InteropServices

Namespace System.Management

    Public Class ManagementObjectSearcher
        ''' <summary>
        ''' The query string is ignored and every Get lists the CUPS queues, unlike WMI, which runs
        ''' the query it is given.
        ''' </summary>
        Public Sub New(queryString As String)
        End Sub

        ''' <summary>One object a CUPS queue: Name, PortName (device URI) and WorkOffline.</summary>
        Public Function [Get]() As ManagementObjectCollection
            Dim result As New ManagementObjectCollection
            Dim dests As IntPtr
            Dim count As Integer = cupsGetDests(dests)
            Try
                For i As Integer = 0 To count - 1
                    Dim dest As CupsDest = Marshal.PtrToStructure(Of CupsDest)(dests + i * Marshal.SizeOf(Of CupsDest)())
                    If dest.instance <> IntPtr.Zero Then Continue For
                    Dim [option] As Func(Of String, String) = Function(name) Marshal.PtrToStringAnsi(cupsGetOption(name, dest.num_options, dest.options))
                    Dim queue As New ManagementObject
                    queue.Properties("Name") = Marshal.PtrToStringAnsi(dest.name)
                    queue.Properties("PortName") = [option]("device-uri")
                    queue.Properties("WorkOffline") = [option]("printer-state") = "5" OrElse [option]("printer-is-accepting-jobs") = "false"
                    result.Add(queue)
                Next
            Finally
                cupsFreeDests(count, dests)
            End Try
            Return result
        End Function

        <StructLayout(LayoutKind.Sequential)>
        Private Structure CupsDest
            Public name As IntPtr
            Public instance As IntPtr
            Public is_default As Integer
            Public num_options As Integer
            Public options As IntPtr
        End Structure

        <DllImport("libcups.so.2")>
        Private Shared Function cupsGetDests(ByRef dests As IntPtr) As Integer
        End Function

        <DllImport("libcups.so.2")>
        Private Shared Function cupsGetOption(name As String, numOptions As Integer, options As IntPtr) As IntPtr
        End Function

        <DllImport("libcups.so.2")>
        Private Shared Sub cupsFreeDests(numDests As Integer, dests As IntPtr)
        End Sub
    End Class

    Public Class ManagementObjectCollection
        Inherits ObjectModel.Collection(Of ManagementObject)
    End Class

    Public Class ManagementObject
        Friend ReadOnly Properties As New Dictionary(Of String, Object)

        Default Public ReadOnly Property Item(propertyName As String) As Object
            Get
                Return Properties(propertyName)
            End Get
        End Property
    End Class

End Namespace

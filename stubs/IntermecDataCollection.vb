' Stand-in for Intermec.DataCollection, the handheld's barcode scanner (a device).
' In place of the scanner, each line read on the program's standard input is one scan. It is
' raised as BarcodeRead, on the thread that started reading (the form's UI thread), on the
' newest reader that is reading: ThreadedRead(True) and not disposed.
Imports System.Collections.Generic
Imports System.Threading

Namespace Intermec.DataCollection

    Public Class BarcodeReadEventArgs
        Inherits EventArgs

        Public ReadOnly strDataBuffer As String

        Public Sub New(ByVal data As String)
            strDataBuffer = data
        End Sub
    End Class

    Public Class SymbologyOption
        Public Enable As Boolean
    End Class

    Public Class Symbology
        Public ReadOnly Code39 As New SymbologyOption
        Public ReadOnly Code128 As New SymbologyOption
        Public ReadOnly Interleaved2Of5 As New SymbologyOption
    End Class

    Public Class BarcodeReader
        Implements IDisposable

        Private Shared ReadOnly readers As New List(Of BarcodeReader)
        Private Shared inputThread As Thread
        Private context As SynchronizationContext

        ''' <summary>
        ''' Setting Enable on these options changes nothing here, since every line read is raised
        ''' whatever it holds. A real scanner decodes only the symbologies that are enabled.
        ''' </summary>
        Public ReadOnly symbology As New Symbology

        Public Event BarcodeRead(ByVal sender As Object, ByVal bre As BarcodeReadEventArgs)

        Public Sub New(ByVal deviceName As String)
        End Sub

        Public Sub ThreadedRead(ByVal enable As Boolean)
            SyncLock readers
                readers.Remove(Me)
                If Not enable Then Return
                context = SynchronizationContext.Current
                readers.Add(Me)
                If inputThread Is Nothing Then
                    inputThread = New Thread(AddressOf ReadInput)
                    inputThread.IsBackground = True
                    inputThread.Start()
                End If
            End SyncLock
        End Sub

        Private Shared Sub ReadInput()
            Dim line As String = Console.ReadLine()
            While line IsNot Nothing
                Dim reader As BarcodeReader = Nothing
                SyncLock readers
                    If readers.Count > 0 Then reader = readers(readers.Count - 1)
                End SyncLock
                If reader Is Nothing Then
                ElseIf reader.context Is Nothing Then
                    reader.Raise(line)
                Else
                    reader.context.Post(AddressOf reader.Raise, line)
                End If
                line = Console.ReadLine()
            End While
        End Sub

        Private Sub Raise(ByVal data As Object)
            RaiseEvent BarcodeRead(Me, New BarcodeReadEventArgs(CStr(data)))
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            ThreadedRead(False)
        End Sub

    End Class

End Namespace

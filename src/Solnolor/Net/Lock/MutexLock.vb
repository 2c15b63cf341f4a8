Imports System.Threading
Imports Solnolor.Net.Definition.KeyDefinition

Namespace Solnolor.Net.Lock

    ''' <summary>
    ''' The key does not support simultaneous access in a computer.
    ''' One Key Slot can only run one or many Application with one developer Password.  
    ''' To comply this requirement in Multi-Instance applications, use Mutex lock is the best way.
    ''' </summary>
    ''' <remarks></remarks>
    Module MutexLock

        ''' <summary>
        ''' Timeout in 2 seconds
        ''' </summary>
        ''' <remarks></remarks>
        Private Const KEY_LOCK_TIMEOUT As Integer = 2000

        ''' <summary>
        ''' Create or open the Mutex lock to sync the operations within Application Instances.
        ''' </summary>
        ''' <remarks></remarks>
        Private keyMutex As New Mutex(False, KEY_LOCK_NAME)


        ''' <summary>
        ''' Use mutex to ensure the multi-instances won't read each other's data.
        ''' </summary>
        ''' <returns>0 for successful, 1 if the key is locked, 2 if the lock failed</returns>
        ''' <remarks></remarks>
        Friend Function Lock() As Long
            ' If another process ended while holding the mutex, WaitOne throws
            ' AbandonedMutexException. Ownership has still passed to this thread, yet 2 is
            ' returned.
            Try

                If Not keyMutex.WaitOne Then
                    Return 1
                End If
            Catch
                Return 2
            End Try
            Return KEY_OPERATION_OK
        End Function

        ''' <summary>
        ''' Release the mutex lock for read or write
        ''' </summary>
        ''' <returns>0 for successful and 1 for failed</returns>
        ''' <remarks></remarks>
        Friend Function UnLock() As Long
            Try
                ' Mutex ownership belongs to a thread, so a release from a thread that did not
                ' call Lock throws and returns 1. The mutex is reentrant, so each Lock needs its
                ' own UnLock.
                keyMutex.ReleaseMutex()
            Catch
                Return 1
            End Try
            Return KEY_OPERATION_OK
        End Function
    End Module

End Namespace

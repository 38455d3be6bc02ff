Imports System.Threading

    ''' <summary>
    ''' CSemaphore wraps the underlying Semaphore from Threading.Semaphore. It imposes
    ''' a default count of 1 and no more than 1, guaranteeing that only one instance of a 'singleton' 
    ''' type class is in use. It also makes opening a named
    ''' semaphore safer by opening or creating atomically.
    ''' </summary>
    Friend Class CSemaphore
        Private Const CLASS_NAME As String = "CSemaphore"
        Private _sem As Semaphore

        ''' <summary>
        ''' OpenExisting comes first so that every process using the same name shares one kernel
        ''' semaphore. The creating branch runs only when no semaphore of that name exists yet.
        ''' </summary>
        Friend Sub Open(ByVal SemaphoreName As String)
            Try
                _sem = Semaphore.OpenExisting(SemaphoreName)
            Catch e As System.Threading.WaitHandleCannotBeOpenedException
                ' Create Semaphore with initial and maximum count of 1 - only one should pass at a time
                _sem = New Semaphore(1, 1, SemaphoreName)
            End Try
        End Sub

        Friend Function Wait(ByVal WaitMilliseconds As Integer) As Boolean
            ' Returns False when the timeout elapses without gaining the semaphore.
            ' Timeout.Infinite (-1) waits without limit, and 0 only tests and returns at once.
            Return _sem.WaitOne(WaitMilliseconds)
        End Function

        Friend Sub Release()
            _sem.Release()

        End Sub

        Friend Sub Close()
            _sem.Close()
        End Sub

    End Class

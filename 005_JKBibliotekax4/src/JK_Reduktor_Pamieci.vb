''' <summary>
''' Trims the current process's working set by calling the Win32 SetProcessWorkingSetSize with -1 as
''' both minimum and maximum, which asks Windows to page out as much of the process as it can;
''' JK_Czy_Demo_DLL is called first with the method's name, and any exception is swallowed without a
''' message.
''' </summary>
Public Module JK_Reduktor_Pamieci

    Public Sub JK_Redukuj_Pamiec()
        Call JK_Czy_Demo_DLL("JK_Redukuj_Pamiec")
        Dim JK_proc As System.Diagnostics.Process

        Try
            JK_proc = System.Diagnostics.Process.GetCurrentProcess
            SetProcessWorkingSetSize(JK_proc.Handle.ToInt64, New IntPtr(-1), New IntPtr(-1))

        Catch ex As Exception
        End Try

    End Sub

    <System.Runtime.InteropServices.DllImport("kernel32.dll", CharSet:=System.Runtime.InteropServices.CharSet.Auto, SetLastError:=True)>
    Private Function SetProcessWorkingSetSize(procHandle As IntPtr, min As IntPtr, max As IntPtr) As Boolean
    End Function

End Module

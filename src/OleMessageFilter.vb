' Installs a COM message filter on the current thread, so that calls to a COM server that answers
' "busy, retry later" are retried instead of failing at once. Register must run on a
' single-threaded apartment thread and throws otherwise. Revoke removes the filter by registering
' Nothing. The enums supply the integer codes that the filter methods hand back to COM.
Imports System.Runtime.InteropServices

Public Class OleMessageFilter
    Implements IOleMessageFilter

    <DllImport("Ole32.dll")>
    Private Shared Function CoRegisterMessageFilter(newFilter As IOleMessageFilter, ByRef oldFilter As IOleMessageFilter) As Integer
    End Function

    Public Shared Sub Register()
        Dim newFilter As IOleMessageFilter = New OleMessageFilter()
        Dim oldFilter As IOleMessageFilter = Nothing
        Dim hr As Integer
        ' CoRegisterMessageFilter only works in a single-threaded apartment, so any other
        ' apartment state is rejected with a COMException before the call is made.
        If System.Threading.Thread.CurrentThread.GetApartmentState() = System.Threading.ApartmentState.STA Then
            hr = CoRegisterMessageFilter(newFilter, oldFilter)
        Else
            Throw New COMException("Unable to register message filter because the current thread apartment state is not STA.")
        End If
    End Sub

    Public Shared Sub Revoke()
        Dim dummy As IOleMessageFilter = Nothing
        ' Passing Nothing as the new filter unregisters the current one; the previous filter
        ' returned in dummy is not used.
        CoRegisterMessageFilter(Nothing, dummy)
    End Sub

    Private Function HandleInComingCall(dwCallType As Integer, hTaskCaller As IntPtr, dwTickCount As Integer, lpInterfaceInfo As IntPtr) As Integer Implements IOleMessageFilter.HandleInComingCall
        ' Every incoming call is accepted as handled.
        Return CInt(SERVERCALL.SERVERCALL_ISHANDLED)
    End Function

    Private Function RetryRejectedCall(hTaskCallee As IntPtr, dwTickCount As Integer, dwRejectType As Integer) As Integer Implements IOleMessageFilter.RetryRejectedCall
        ' For SERVERCALL_RETRYLATER, a result below 100 asks COM to retry the call at once. For
        ' any other rejection, -1 cancels the call.
        If dwRejectType = CInt(SERVERCALL.SERVERCALL_RETRYLATER) Then
            Return 99
        End If

        Return -1
    End Function

    Private Function MessagePending(hTaskCallee As IntPtr, dwTickCount As Integer, dwPendingType As Integer) As Integer Implements IOleMessageFilter.MessagePending
        ' While an outgoing call is waiting, pending window messages get default processing.
        Return CInt(PENDINGMSG.PENDINGMSG_WAITDEFPROCESS)
    End Function
End Class

<ComImport(), Guid("00000016-0000-0000-C000-000000000046"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)>
Friend Interface IOleMessageFilter
    ''' <summary>
    ''' PreserveSig passes the integer results to COM unchanged, instead of treating them as
    ''' HRESULTs that would become exceptions.
    ''' </summary>
    <PreserveSig>
    Function HandleInComingCall(dwCallType As Integer, hTaskCaller As IntPtr, dwTickCount As Integer, lpInterfaceInfo As IntPtr) As Integer
    <PreserveSig>
    Function RetryRejectedCall(hTaskCallee As IntPtr, dwTickCount As Integer, dwRejectType As Integer) As Integer
    <PreserveSig>
    Function MessagePending(hTaskCallee As IntPtr, dwTickCount As Integer, dwPendingType As Integer) As Integer
End Interface

Friend Enum PENDINGMSG As Integer
    PENDINGMSG_CANCELCALL = 0
    PENDINGMSG_WAITNOPROCESS = 1
    PENDINGMSG_WAITDEFPROCESS = 2
End Enum

Friend Enum SERVERCALL As Integer
    SERVERCALL_ISHANDLED = 0
    SERVERCALL_REJECTED = 1
    SERVERCALL_RETRYLATER = 2
End Enum

Imports System.Runtime.InteropServices

''' <summary>
''' Relabels the Yes, No and Cancel buttons of the next message box shown on this thread. Start is
''' called just before MessageBox.Show; a timer of this thread ticks inside the box's modal loop,
''' finds the box and writes captions(0..2) on its buttons, then stops. An empty caption leaves the
''' stock text of its button.
''' </summary>
Module WindowTitleUpdater
    Private _captions As String()
    Private _ticksLeft As Integer
    Private WithEvents _timer As Timer

    Public Sub Start(captions As String())
        _captions = captions
        _ticksLeft = 100
        If _timer Is Nothing Then _timer = New Timer With {.Interval = 20}
        _timer.Start()
    End Sub

    Private Sub OnTick(sender As Object, e As EventArgs) Handles _timer.Tick
        _ticksLeft -= 1
        If _ticksLeft <= 0 OrElse RelabelManagedBox() OrElse RelabelNativeBox() Then _timer.Stop()
    End Sub

    ' Mono draws the message box as a form of its own, with its buttons in Yes, No, Cancel order.
    Private Function RelabelManagedBox() As Boolean
        For Each f As Form In Application.OpenForms
            If f.GetType().Name.Contains("MessageBox") Then
                Dim i As Integer = 0
                For Each c As Control In f.Controls
                    If TypeOf c Is Button Then
                        If i < _captions.Length AndAlso _captions(i) <> String.Empty Then c.Text = _captions(i)
                        i += 1
                    End If
                Next
                Return True
            End If
        Next
        Return False
    End Function

    ' Windows draws a native dialog (class #32770) whose buttons have the ids IDYES, IDNO, IDCANCEL.
    Private Function RelabelNativeBox() As Boolean
        If Environment.OSVersion.Platform <> PlatformID.Win32NT Then Return False
        Dim found As IntPtr = IntPtr.Zero
        EnumThreadWindows(GetCurrentThreadId(), Function(hWnd, lParam)
                                                    Dim name As New System.Text.StringBuilder(16)
                                                    GetClassName(hWnd, name, name.Capacity)
                                                    If name.ToString() = "#32770" Then found = hWnd : Return False
                                                    Return True
                                                End Function, IntPtr.Zero)
        If found = IntPtr.Zero Then Return False
        Dim ids() As Integer = {6, 7, 2}
        For i As Integer = 0 To Math.Min(ids.Length, _captions.Length) - 1
            If _captions(i) <> String.Empty Then SetDlgItemText(found, ids(i), _captions(i))
        Next
        Return True
    End Function

    Private Delegate Function EnumWindowsProc(hWnd As IntPtr, lParam As IntPtr) As Boolean
    <DllImport("user32.dll")> Private Function EnumThreadWindows(threadId As Integer, callback As EnumWindowsProc, lParam As IntPtr) As Boolean
    End Function
    <DllImport("user32.dll", CharSet:=CharSet.Auto)> Private Function GetClassName(hWnd As IntPtr, name As System.Text.StringBuilder, size As Integer) As Integer
    End Function
    <DllImport("user32.dll", CharSet:=CharSet.Auto)> Private Function SetDlgItemText(hDlg As IntPtr, id As Integer, text As String) As Boolean
    End Function
    <DllImport("kernel32.dll")> Private Function GetCurrentThreadId() As Integer
    End Function
End Module

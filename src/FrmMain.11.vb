Option Strict On : Option Explicit On : Option Infer On
Imports System.Runtime.CompilerServices

Partial Public Class FrmMain
    Inherits Form

    ''' <summary>
    ''' Locks on the form instance so concurrent rebinds cannot interleave.
    ''' </summary>
    <MethodImpl(MethodImplOptions.Synchronized)>
    Friend Overridable Sub BindCheckBox(checkBox As CheckBox)
        Dim handler As EventHandler = AddressOf OnGeneralOptionChecked
        Dim current As CheckBox = _checkBox51
        If current IsNot Nothing Then
            ' Unhook the old box first, or it keeps raising OnGeneralOptionChecked after being
            ' replaced.
            RemoveHandler current.CheckedChanged, handler
        End If
        _checkBox51 = checkBox
        current = _checkBox51
        If current IsNot Nothing Then
            AddHandler current.CheckedChanged, handler
        End If
    End Sub

    Private Delegate Sub DisposeCallback()

End Class

Option Strict On : Option Explicit On : Option Infer On
Imports System.Runtime.CompilerServices

Partial Public Class FrmMain
    Inherits Form

    ''' <summary>
    ''' Locks on the form instance so concurrent rebinds cannot interleave.
    ''' </summary>
    <MethodImpl(MethodImplOptions.Synchronized)>
    Friend Overridable Sub BindCheckBox(checkBox As CheckBox)
        ' One delegate serves both RemoveHandler and AddHandler. Removal matches by target and
        ' method, so this new delegate still unhooks the one added on an earlier call.
        Dim handler As EventHandler = AddressOf OnGeneralOptionChecked
        ' Whatever box is passed in, the slot rebound is always _cb_DrawGeneral_ShowAxes.
        Dim current As CheckBox = _cb_DrawGeneral_ShowAxes
        If current IsNot Nothing Then
            ' Unhook the old box first, or it keeps raising OnGeneralOptionChecked after being
            ' replaced.
            RemoveHandler current.CheckedChanged, handler
        End If
        ' Passing Nothing clears the slot and leaves no box hooked, because the second check below
        ' then skips AddHandler.
        _cb_DrawGeneral_ShowAxes = checkBox
        current = _cb_DrawGeneral_ShowAxes
        If current IsNot Nothing Then
            AddHandler current.CheckedChanged, handler
        End If
    End Sub

    Private Delegate Sub DisposeCallback()

    ' Accessors: other names under which the code reaches one control of the window.
    Friend Function GetCanvas() As PictureBox
        ' This and the next three getters, plus the four read-only properties further down, all
        ' return PictureBox1. That makes eight names for one canvas, and a change to its size or
        ' handlers reaches every caller alike.
        Return PictureBox1
    End Function
    Friend Function GetDrawingCanvas() As PictureBox
        Return PictureBox1
    End Function
    Friend Function GetDrawingPictureBox() As PictureBox
        Return PictureBox1
    End Function
    Friend Function GetModelPictureBox() As PictureBox
        Return PictureBox1
    End Function
    ''' <summary>
    ''' StatusLabel is a plain Label, not a status-strip item. Mouse-up writes its warning here when
    ''' a member lacks a material or a section.
    ''' </summary>
    Friend Function GetStatusLabel() As Label
        Return StatusLabel
    End Function
    Friend Function GetAxesLabel() As ToolStripStatusLabel
        Return lblStatusAxes
    End Function
    Friend Function GetGridLabel() As ToolStripStatusLabel
        Return tsbGrid
    End Function
    Friend Function GetSnapLabel() As ToolStripStatusLabel
        Return tsbSnapToGrid
    End Function
    Friend Function GetMaterialLabel() As ToolStripStatusLabel
        Return lblStatusMaterial
    End Function
    Friend Function GetSectionLabel() As ToolStripStatusLabel
        Return lblStatusSection
    End Function
    Friend Function GetUnitsLabel() As ToolStripStatusLabel
        Return lblStatusUnits
    End Function
    ''' <summary>
    ''' The view combo box is a ToolStripComboBox, so it lives on a tool strip rather than in the
    ''' form's control tree.
    ''' </summary>
    Friend Function GetViewComboBox() As ToolStripComboBox
        Return viewComboBox
    End Function
    Friend Function GetMainSplitContainer() As SplitContainer
        Return splitContainer
    End Function
    ''' <summary>
    ''' Mouse-down shows this separator only when a node and a member are both picked, in Normal
    ''' tool and Model view.
    ''' </summary>
    Friend Function GetNodeElementSeparator() As ToolStripSeparator
        Return NodeElementSeparator
    End Function
    Friend Function GetShowAxesCheckBox() As CheckBox
        Return cb_DrawGeneral_ShowAxes
    End Function
    Friend Function GetShowGridCheckBox() As CheckBox
        Return cb_DrawGeneral_ShowGrid
    End Function
    Friend Function GetSnapToNodeCheckBox() As CheckBox
        Return cb_DrawGeneral_SnapToNodeOption
    End Function
    ''' <summary>
    ''' The six node items get their visibility and text on each mouse-down. The sixth is visible
    ''' only when the picked node carries a nodal load.
    ''' </summary>
    Friend Function GetNodeMenuItem1() As ToolStripMenuItem
        Return NodeMenuItem1
    End Function
    Friend Function GetNodeMenuItem2() As ToolStripMenuItem
        Return NodeMenuItem2
    End Function
    Friend Function GetNodeMenuItem3() As ToolStripMenuItem
        Return NodeMenuItem3
    End Function
    Friend Function GetNodeMenuItem4() As ToolStripMenuItem
        Return NodeMenuItem4
    End Function
    Friend Function GetNodeMenuItem5() As ToolStripMenuItem
        Return NodeMenuItem5
    End Function
    Friend Function GetNodeMenuItem6() As ToolStripMenuItem
        Return NodeMenuItem6
    End Function
    ''' <summary>
    ''' The seven member items follow the same scheme. The seventh appears only when the picked
    ''' member carries a load.
    ''' </summary>
    Friend Function GetElementMenuItem1() As ToolStripMenuItem
        Return ElementMenuItem1
    End Function
    Friend Function GetElementMenuItem2() As ToolStripMenuItem
        Return ElementMenuItem2
    End Function
    Friend Function GetElementMenuItem3() As ToolStripMenuItem
        Return ElementMenuItem3
    End Function
    Friend Function GetElementMenuItem4() As ToolStripMenuItem
        Return ElementMenuItem4
    End Function
    Friend Function GetElementMenuItem5() As ToolStripMenuItem
        Return ElementMenuItem5
    End Function
    Friend Function GetElementMenuItem6() As ToolStripMenuItem
        Return ElementMenuItem6
    End Function
    Friend Function GetElementMenuItem7() As ToolStripMenuItem
        Return ElementMenuItem7
    End Function
    ''' <summary>
    ''' These four properties repeat the canvas getters above under older-style names.
    ''' </summary>
    Friend ReadOnly Property PictureBoxDisplay As PictureBox
        Get
            Return PictureBox1
        End Get
    End Property
    Friend ReadOnly Property PicDrawing As PictureBox
        Get
            Return PictureBox1
        End Get
    End Property
    Friend ReadOnly Property Picture1 As PictureBox
        Get
            Return PictureBox1
        End Get
    End Property
    Friend ReadOnly Property picCanvas As PictureBox
        Get
            Return PictureBox1
        End Get
    End Property
    ''' <summary>
    ''' Mouse-move fills this panel with node or member properties, or clears it, depending on the
    ''' panel settings.
    ''' </summary>
    Friend ReadOnly Property PanelInfoBox As Panel
        Get
            Return InfoPanel
        End Get
    End Property
    ''' <summary>
    ''' Both this property and ttStatus return the same StatusLabel as GetStatusLabel, so text
    ''' written through any of the three shows in one place.
    ''' </summary>
    Friend ReadOnly Property lvsHidden As Label
        Get
            Return StatusLabel
        End Get
    End Property
    Friend ReadOnly Property ttStatus As Label
        Get
            Return StatusLabel
        End Get
    End Property

End Class

' Shared UI helpers for the main form: a timed, colored status message on a label, a check that
' edited grid cells hold numbers, and undo histories for the view and the model. The status
' message hands its label and interval to the shared AppUtilities.HideTimer and StatusLabel. View
' history is a table in TrussSession of scale and offsets indexed by ViewHistoryIndex and capped
' at 101 entries. Model history is the TrussSession.ModelHistory array of snapshots capped at 51,
' and ResetModelHistory must create snapshot 0 before RecordModelChange compares against the
' current one.
#Region "Imports"

#End Region

Module ViewHelpers

    ''' <summary>
    ''' Several names share one value: Info, Ok, Success, Normal and Important all equal ST_INFO,
    ''' and Warning, Error and Critical equal their ST_ counterparts, so code cannot tell aliases
    ''' apart.
    ''' </summary>
    Public Enum HighlightLevel
        ST_INFO = 0
        ST_WARNING = 1
        ST_ERROR = 2
        ST_CRITICAL = 3
        Info = ST_INFO
        Ok = ST_INFO
        Success = ST_INFO
        Normal = ST_INFO
        Important = ST_INFO
        Warning = ST_WARNING
        [Error] = ST_ERROR
        Critical = ST_CRITICAL
    End Enum

    Public Sub ShowStatusMessage(ByVal lbl As Label, ByVal text As String, ByVal State As HighlightLevel, ByVal seconds As Single)

        lbl.Text = text
        lbl.Visible = True

        ' ST_INFO-level states match no case, so the label keeps its current BackColor.
        Select Case State
            Case HighlightLevel.ST_CRITICAL
                lbl.BackColor = Drawing.Color.LightCoral
            Case HighlightLevel.ST_WARNING
                lbl.BackColor = Drawing.Color.Yellow
            Case HighlightLevel.ST_ERROR
                lbl.BackColor = Drawing.Color.Orange
        End Select

        ' Interval is in milliseconds, so 4 seconds becomes 4000.
        AppUtilities.HideTimer.Interval = (seconds * 1000)
        ' Stopping a running timer before Start restarts the countdown, so a message shown while
        ' an earlier one is pending gets its full time.
        If (AppUtilities.HideTimer.Enabled) Then AppUtilities.HideTimer.Enabled = False
        AppUtilities.HideTimer.Start()
        ' The shared slot holds one label, so a later call replaces the label an earlier call
        ' stored.
        AppUtilities.StatusLabel = lbl

    End Sub

    ''' <summary>
    ''' True when a grid cell's text differs from the text the dialog showed, which it keeps in the
    ''' cell's Tag.
    ''' </summary>
    Public Function IsCellEdited(ByVal Grid As DataGridView, ByVal R As Integer, ByVal C As Integer) As Boolean
        ' VB string comparison treats Nothing as an empty string, so a blank cell with no Tag
        ' counts as unedited.
        Return CStr(Grid.Item(C, R).Value) <> CStr(Grid.Item(C, R).Tag)
    End Function

    ''' <summary>
    ''' Looks through the edited cells of columns FirstCol to LastCol for text that is not a
    ''' number. The first one found is marked and selected and reported on Status, with Kind and
    ''' its row's label; the result is then True.
    ''' </summary>
    Public Function RejectInvalidEdits(ByVal Grid As DataGridView, ByVal FirstCol As Integer, ByVal LastCol As Integer, ByVal Status As Label, ByVal Kind As String) As Boolean
        ' Rows form the outer loop, so the cell reported is the leftmost invalid one in the
        ' topmost row that has any; later bad cells are not marked.
        For R As Integer = 0 To Grid.Rows.Count - 1
            For C As Integer = FirstCol To LastCol
                If IsCellEdited(Grid, R, C) AndAlso Not TextHelpers.IsNumber(CStr(Grid.Item(C, R).Value)) Then
                    Grid.Rows(R).ErrorText = "invalid number"
                    Grid.CurrentCell = Grid.Item(C, R)
                    ' Error level colors the label orange for 4 seconds.
                    ShowStatusMessage(Status, "invalid number (" & Kind & " " & CStr(Grid.Rows(R).HeaderCell.Value) & ")", HighlightLevel.Error, 4)
                    Return True
                End If
            Next C
        Next R
        Return False
    End Function

    Public Sub RecordViewHistory()

        ' A new entry of the view's scale and offsets is stored only when the history is empty
        ' or a value differs from the current entry.
        If (TrussSession.ViewHistoryIndex = -1) OrElse (TrussSession.ViewHistory(TrussSession.ViewHistoryIndex, 0) <> TrussSession.CurrentInput.Transform.Scale) OrElse (TrussSession.ViewHistory(TrussSession.ViewHistoryIndex, 1) <> TrussSession.CurrentInput.Transform.OffsetX) OrElse (TrussSession.ViewHistory(TrussSession.ViewHistoryIndex, 2) <> TrussSession.CurrentInput.Transform.OffsetY) Then

            ' With entries 0 to 100 filled, every entry shifts down one slot, dropping the oldest,
            ' and the index drops to 99 so the increment below writes the new entry at 100 again.
            ' ViewHistory needs a first dimension of at least 101.
            If TrussSession.ViewHistoryIndex = 100 Then

                Dim ii As Integer
                For ii = 1 To 100
                    TrussSession.ViewHistory(ii - 1, 0) = TrussSession.ViewHistory(ii, 0)
                    TrussSession.ViewHistory(ii - 1, 1) = TrussSession.ViewHistory(ii, 1)
                    TrussSession.ViewHistory(ii - 1, 2) = TrussSession.ViewHistory(ii, 2)
                Next ii
                TrussSession.ViewHistoryIndex = 99

            End If

            TrussSession.ViewHistoryIndex = TrussSession.ViewHistoryIndex + 1
            TrussSession.ViewHistory(TrussSession.ViewHistoryIndex, 0) = TrussSession.CurrentInput.Transform.Scale
            TrussSession.ViewHistory(TrussSession.ViewHistoryIndex, 1) = TrussSession.CurrentInput.Transform.OffsetX
            TrussSession.ViewHistory(TrussSession.ViewHistoryIndex, 2) = TrussSession.CurrentInput.Transform.OffsetY

            ' Undo is offered only when an earlier entry exists to return to.
            If TrussSession.ViewHistoryIndex = 0 Then
                My.Forms.FrmMain.tsbUndo.Enabled = False
            Else
                My.Forms.FrmMain.tsbUndo.Enabled = True
            End If
        End If

    End Sub

    Public Sub ResetViewHistory()

        ' Setting -1 forces RecordViewHistory to store the current counts as entry 0 and disable undo.
        TrussSession.ViewHistoryIndex = -1
        RecordViewHistory()

    End Sub

    Public Sub ResetModelHistory()

        TrussSession.ModelHistoryIndex = 0
        ' ReDim Preserve to upper bound 0 keeps a single slot and drops every later snapshot.
        ReDim Preserve TrussSession.ModelHistory(TrussSession.ModelHistoryIndex)

        TrussSession.ModelHistory(TrussSession.ModelHistoryIndex) = ModelAndAnalysis.DeepCopy(Of ModelAndAnalysis.ModelStructure)(ModelAndAnalysis.Model)

    End Sub

    Public Sub RecordModelChange()

        ' Uses the = operator of ModelStructure, so nothing is recorded while the model equals the
        ' current snapshot.
        If Not (ModelAndAnalysis.Model = TrussSession.ModelHistory(TrussSession.ModelHistoryIndex)) Then

            TrussSession.ModelHistoryIndex = TrussSession.ModelHistoryIndex + 1

            If TrussSession.ModelHistoryIndex <= 50 Then

                ' Resizing to the new index also drops any snapshots that sat above it.
                ReDim Preserve TrussSession.ModelHistory(TrussSession.ModelHistoryIndex)
                TrussSession.ModelHistory(TrussSession.ModelHistoryIndex) = ModelAndAnalysis.DeepCopy(Of ModelAndAnalysis.ModelStructure)(ModelAndAnalysis.Model)

            Else

                Dim i As Integer

                ' At index 51 the history is full: snapshots 1 to 50 move down to 0 to 49, the
                ' current model goes into slot 50 and the index returns to 50.
                For i = 0 To TrussSession.ModelHistoryIndex - 2
                    TrussSession.ModelHistory(i) = ModelAndAnalysis.DeepCopy(Of ModelAndAnalysis.ModelStructure)(TrussSession.ModelHistory(i + 1))
                Next

                TrussSession.ModelHistory(TrussSession.ModelHistoryIndex - 1) = ModelAndAnalysis.DeepCopy(Of ModelAndAnalysis.ModelStructure)(ModelAndAnalysis.Model)
                TrussSession.ModelHistoryIndex = TrussSession.ModelHistoryIndex - 1

            End If

            ' A changed model is marked unanalyzed before the toolbar and status bar are
            ' refreshed, so they reflect that state.
            ModelAndAnalysis.Model.Analyzed = False

            My.Forms.FrmMain.SetToolStripItems()
            My.Forms.FrmMain.SetStatusBarItems()

            ' The display switches to the model view and the canvas is repainted with the current
            ' input.
            TrussSession.Display = TrussSession.ViewMode.Model
            ModelRenderer.PaintToPictureBox(My.Forms.FrmMain.picCanvas, TrussSession.CurrentInput, TrussSession.Display)

        End If

    End Sub

End Module

'==================================================================================================
' TRUSS 2D
' General Event Handling for this form, DGV Events, Menu Item Events
'==================================================================================================
Partial Public Class FrmElements
	Inherits Form
'--------------------------------------------------------------------------------------------------
' Handles changes in EditMode of TextBox Elements
'--------------------------------------------------------------------------------------------------
	Private Sub HandleCellMouseDown(
		ByVal sender As Object,
		ByVal e As DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseDown

		' Clicking in column 0 or 1 opens the editor at once, while the other columns need a
		' keystroke or F2 before they enter edit mode.
		If e.ColumnIndex = 0 OrElse e.ColumnIndex = 1 Then
			DataGridView1.EditMode = DataGridViewEditMode.EditOnEnter
		Else
			DataGridView1.EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
		End If

		' ======================================
		If e.RowIndex <> -1 AndAlso e.ColumnIndex <> -1 AndAlso
			DataGridView1.SelectedCells.Contains(DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex)) Then
			' Copy is offered only when the clicked cell is part of the current selection. A
			' header click has an index of -1 and falls to the disabled branch.
			CopyToolStripMenuItem.Enabled = True
		Else
			CopyToolStripMenuItem.Enabled = False
		End If

		' ======================================
		If GetSelectedElementNumbers() Is Nothing Then
			' GetSelectedElementNumbers returns Nothing when no element is selected, so Delete is
			' available only while at least one element number can be collected.
			DeleteToolStripMenuItem.Enabled = False
		Else
			DeleteToolStripMenuItem.Enabled = True
		End If

	End Sub
'--------------------------------------------------------------------------------------------------
' Change EditedMode Event
'--------------------------------------------------------------------------------------------------
	Private Sub HandleEditingControlShowing(
		ByVal sender As Object,
		ByVal e As DataGridViewEditingControlShowingEventArgs
		) Handles DataGridView1.EditingControlShowing

		' The cell being edited is shown in yellow while its editing control is active.
		e.CellStyle.BackColor = Color.Yellow

		' Only text editors are forced to upper case; any other editing control keeps its own
		' casing.
		If TypeOf (e.Control) Is TextBox Then
			Dim tb = CType(e.Control, TextBox)
			tb.CharacterCasing = CharacterCasing.Upper	' Use Upper case
		End If

	End Sub
'--------------------------------------------------------------------------------------------------
' Clear error
'--------------------------------------------------------------------------------------------------
	Private Sub ClearRowError(
		ByVal sender As Object,
		ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit

		' A row's error text stays visible until an edit in that row ends, and then it is cleared
		' whatever the new value is.
		DataGridView1.Rows(e.RowIndex).ErrorText = String.Empty

	End Sub
' ----------------------------------------------------------------------------------------
' Replace comma with period
' ----------------------------------------------------------------------------------------
	Private Sub ReplaceCommaWithPeriod(
		ByVal sender As Object,
		ByVal e As EventArgs
		) Handles TextBox5.TextChanged, TextBox4.TextChanged

		Dim tb = DirectCast(sender, TextBox)

		' Dot or Comma
		If tb.Text.Contains(sp) Then
			' Assigning Text moves the caret, so its position is saved here and restored
			' afterwards to keep typing in place.
			Dim sStart = tb.SelectionStart
			' Val, which MoveOrCopyElements uses on these boxes, reads only a period as the
			' decimal separator. For example, Val("1,5") gives 1, but after this replacement it
			' reads "1.5" as 1.5.
			tb.Text = tb.Text.Replace(","c, "."c)
			tb.SelectionStart = sStart
		End If

	End Sub
' ----------------------------------------------------------------------------------------
' Make Tab working with Enter Key pressing
' ----------------------------------------------------------------------------------------
	Private Sub HandleKeyDown(
		ByVal sender As Object,
		ByVal e As KeyEventArgs
		) Handles TextBox1.KeyDown, TextBox2.KeyDown, TextBox4.KeyDown, TextBox5.KeyDown

		Dim tb = DirectCast(sender, TextBox)

		' A box still flagged by ValidateNumericInput is wiped on the next key press, and its
		' error mark and colour are reset, so the user starts the value again. The key is marked
		' handled.
		If ErrorProvider1.GetError(tb) <> String.Empty Then
			tb.Text = String.Empty
			ErrorProvider1.SetError(tb, String.Empty)
			tb.BackColor = SystemColors.Window
			e.Handled = True
		End If

		If e.KeyCode = Keys.Enter Then
			' Suppressing the key press keeps the Enter character out of the TextBox. The
			' keystroke held in sTab is then sent in its place, so Enter moves focus like Tab.
			e.SuppressKeyPress = True	' Prevent beep!
			SendKeys.Send(sTab)
		End If

	End Sub
' ----------------------------------------------------------------------------------------
' Validating Event handler
' ----------------------------------------------------------------------------------------
	Private Sub ValidateNumericInput(
		ByVal sender As Object,
		ByVal e As System.ComponentModel.CancelEventArgs
		) Handles TextBox1.Validating, TextBox2.Validating

		' Cancel starts False, so text that passes both checks is accepted, and so is empty text.
		Dim tb = DirectCast(sender, TextBox)
		Dim Cancel As Boolean
		' ========================================================================== 
		If TextHelpers.IsNumberOrLetterLabel(tb.Text) = False Then
			' Text rejected by IsNumberOrLetterLabel cancels only when it is non-empty. It then
			' skips the zero check and goes straight to the error display.
			If tb.Text <> String.Empty Then
				Cancel = True
				GoTo ErrorExit
			End If
		End If
		' ========================================================================== 
		If TextHelpers.IsNumber(tb.Text) Then
			' Text accepted by IsNumber that Val reads as zero is refused. For example, "0.0"
			' gives Val 0 and cancels, while "2" passes.
			If Val(tb.Text) = 0 AndAlso tb.Text <> String.Empty Then
				Cancel = True
			End If
		Else
			Cancel = False
		End If

		' =========================================================================== 
ErrorExit:
		If Cancel Then
			' Cancelling keeps focus in the box, and the whole text is selected so the next
			' keystroke replaces it. The error mark and colour stay until ClearTextBoxError or
			' HandleKeyDown removes them.
			e.Cancel = True
			tb.Select(0, tb.Text.Length)
			ErrorProvider1.SetError(tb, "Invalid numeric value must not be Zero.")
			tb.BackColor = Color.LightCoral
		End If

	End Sub
' ----------------------------------------------------------------------------------------
' Clear the Error of the TextBox
' ----------------------------------------------------------------------------------------
	Private Sub ClearTextBoxError(
		ByVal sender As Object,
		ByVal e As EventArgs
		) Handles TextBox1.Validated, TextBox2.Validated

		' Validated is raised only when Validating did not cancel, so this reset runs only for
		' accepted input.
		Dim tb = DirectCast(sender, TextBox)
		ErrorProvider1.SetError(tb, String.Empty)
		tb.BackColor = SystemColors.Window

	End Sub
'--------------------------------------------------------------------------------------------------
' Menu Edit Copy
'--------------------------------------------------------------------------------------------------
	Private Sub CopySelectionClick(
		ByVal sender As Object,
		ByVal e As EventArgs
		) Handles CopyToolStripMenuItem.Click

		' Copying is enabled or disabled by HandleCellMouseDown according to whether the clicked
		' cell is in the selection.
		CopyDgvSelectionToClipboard()

	End Sub
'--------------------------------------------------------------------------------------------------
' Menu Help
'--------------------------------------------------------------------------------------------------
	Private Sub ShowHelpClick(
		ByVal sender As Object,
		ByVal e As EventArgs
		) Handles BtnMirrorExtremes.Click

		' Help opens from the help file named in the application settings, at the topic given by
		' this form's HelpProvider keyword, with the parent form as owner.
		Help.ShowHelp(
			DirectCast(ParentForm, Control),
			SettingsAccess.GetSettings().App_HelpFile,
			HelpNavigator.Topic,
			CStr(HelpProvider.GetHelpKeyword(Me))
		)
	End Sub
'--------------------------------------------------------------------------------------------------
' Menu Edit Delete
'--------------------------------------------------------------------------------------------------
	Private Sub DeleteSelectedClick(sender As Object, e As EventArgs) Handles DeleteToolStripMenuItem.Click

		' After the deletion the change is recorded and the navigation buttons are refreshed to
		' match the new element count.
		DeleteSelectedElements()
		ViewHelpers.RecordModelChange()
		UpdateNavigationButtons()

	End Sub
'--------------------------------------------------------------------------------------------------
' Move or copy the selected elements by a translation
'--------------------------------------------------------------------------------------------------
	Private Sub MoveOrCopyElements(
		ByVal sender As Object,
		ByVal e As EventArgs
		) Handles BtnMoveOrCopy.Click

		' The selection holds 1-based element numbers, so every model lookup below subtracts one.
		Dim rows() As Object = CType(GetSelectedElementNumbers(), Object())
		Dim iI, iJ As Long
		Dim lI, lJ As Long

		' If there is no rows
		If GetSelectedElementNumbers() Is Nothing Then
			' The empty-selection check comes after rows is assigned; the cast of Nothing yields
			' Nothing, and nothing reads rows before this exit.
			ViewHelpers.ShowStatusMessage(Label20, "No element to copy!", ViewHelpers.HighlightLevel.Warning, 4.0F)
			Exit Sub
		End If
		' ----------------------------------------------------------------------
		Dim i As Integer 
		Dim nCount, r As Integer
		Dim tX, tY As Double
		Dim newNi, newNJ As Long
		Dim Ni, Nj As Long
		Dim NewElementNum As Long
		Dim nTotal As Long

		nCount = rows.Length
		
		' Val stops at the first character it cannot read, so text such as "3m" gives 3. A zero
		' translation on both axes changes nothing, and the method stops with a warning.
		tX = Val(TextBox5.Text)
		tY = Val(TextBox4.Text)
		If tX = 0 AndAlso tY = 0 Then
			ViewHelpers.ShowStatusMessage(Label20, "No specified Translation!", ViewHelpers.HighlightLevel.Warning, 4.0F)
			Exit Sub
		End If
		' ========================================================================
		If RadioButton1.Checked Then
			' In move mode, each selected element is re-pointed to nodes at its translated end
			' positions. Each end reuses a node already at that point when FindNode finds one, and
			' gets a new node otherwise.
			For r = 1 To nCount
				i = CInt(rows(r - 1))
				iI = ModelAndAnalysis.Model.Element(i - 1).NodeI
				iJ = ModelAndAnalysis.Model.Element(i - 1).NodeJ

				Dim tI As MathGeometry.TwoDPoint
				tI.X = ModelAndAnalysis.Model.Node(iI - 1).X.GivenValue + tX
				tI.Y = ModelAndAnalysis.Model.Node(iI - 1).Y.GivenValue + tY

				Dim tJ As MathGeometry.TwoDPoint
				tJ.X = ModelAndAnalysis.Model.Node(iJ - 1).X.GivenValue + tX
				tJ.Y = ModelAndAnalysis.Model.Node(iJ - 1).Y.GivenValue + tY

				' A result of 0 is treated as no node at that point, and the branches below choose
				' between reusing and adding nodes on that basis.
				Ni = ModelAndAnalysis.Model.FindNode(tI, 0)
				Nj = ModelAndAnalysis.Model.FindNode(tJ, 0)

				If Ni = 0 Then
					If Nj = 0 Then
						' **************************************************Both Nodes New Node
						ModelAndAnalysis.Model.AddNode(ModelAndAnalysis.Model.Node(iI - 1).X.GivenValue + tX, ModelAndAnalysis.Model.Node(iI - 1).Y.GivenValue + tY)
						ModelAndAnalysis.Model.AddNode(ModelAndAnalysis.Model.Node(iJ - 1).X.GivenValue + tX, ModelAndAnalysis.Model.Node(iJ - 1).Y.GivenValue + tY)
						' The two new nodes are appended, so their numbers are the last two. For
						' example, with 10 nodes before, the count becomes 12, giving newNi 11 and
						' newNJ 12.
						newNi = ModelAndAnalysis.Model.NodeCount() - 1
						newNJ = ModelAndAnalysis.Model.NodeCount()
						ModelAndAnalysis.Model.Element(i - 1).NodeI = newNi
						ModelAndAnalysis.Model.Element(i - 1).NodeJ = newNJ
						' lI and lJ keep the element's new end nodes so that the old nodes' data
						' can be moved onto them below.
						lI = newNi
						lJ = newNJ
					End If
				End If

				If Ni <> 0 AndAlso Nj <> 0 Then
					ModelAndAnalysis.Model.Element(i - 1).NodeI = Ni
					ModelAndAnalysis.Model.Element(i - 1).NodeJ = Nj
					lI = Ni
					lJ = Nj
				ElseIf Ni <> 0 AndAlso Nj = 0 Then
					' ************************************************J New Node
					ModelAndAnalysis.Model.AddNode(ModelAndAnalysis.Model.Node(iJ - 1).X.GivenValue + tX, ModelAndAnalysis.Model.Node(iJ - 1).Y.GivenValue + tY)
					newNJ = ModelAndAnalysis.Model.NodeCount()
					' =======================================================
					ModelAndAnalysis.Model.Element(i - 1).NodeI = Ni
					ModelAndAnalysis.Model.Element(i - 1).NodeJ = newNJ
					lI = Ni
					lJ = newNJ
					'***************************************************
				ElseIf Ni = 0 AndAlso Nj <> 0 Then
					' ==================================================
					ModelAndAnalysis.Model.AddNode(ModelAndAnalysis.Model.Node(iI - 1).X.GivenValue + tX, ModelAndAnalysis.Model.Node(iI - 1).Y.GivenValue + tY)
					newNi = ModelAndAnalysis.Model.NodeCount()
					' ==================================================
					ModelAndAnalysis.Model.Element(i - 1).NodeI = newNi
					ModelAndAnalysis.Model.Element(i - 1).NodeJ = Nj
					lI = newNi
					lJ = Nj
					'' ***************************************************
				End If


				' After re-pointing, an old end node that no element uses any more has its nodal
				' loads and spring stiffnesses added onto the new end node, and its constraints
				' combined with Or, before it is removed. Everything is read while the old node
				' still exists. If both old nodes are still in use, both are kept unchanged.
				Select Case True
					Case ModelAndAnalysis.Model.IsNodeConnected(iI) = False AndAlso ModelAndAnalysis.Model.IsNodeConnected(iJ) = False
						ModelAndAnalysis.Model.NodalLoad(lI - 1).FX.GivenValue += ModelAndAnalysis.Model.NodalLoad(iI - 1).FX.GivenValue
						ModelAndAnalysis.Model.NodalLoad(lI - 1).FY.GivenValue += ModelAndAnalysis.Model.NodalLoad(iI - 1).FY.GivenValue

						ModelAndAnalysis.Model.NodalLoad(lJ - 1).FX.GivenValue += ModelAndAnalysis.Model.NodalLoad(iJ - 1).FX.GivenValue
						ModelAndAnalysis.Model.NodalLoad(lJ - 1).FY.GivenValue += ModelAndAnalysis.Model.NodalLoad(iJ - 1).FY.GivenValue

						ModelAndAnalysis.Model.Spring(lI - 1).KXStif.GivenValue += ModelAndAnalysis.Model.Spring(iI - 1).KXStif.GivenValue
						ModelAndAnalysis.Model.Spring(lI - 1).KYStif.GivenValue += ModelAndAnalysis.Model.Spring(iI - 1).KYStif.GivenValue

						ModelAndAnalysis.Model.Spring(lJ - 1).KXStif.GivenValue += ModelAndAnalysis.Model.Spring(iJ - 1).KXStif.GivenValue
						ModelAndAnalysis.Model.Spring(lJ - 1).KYStif.GivenValue += ModelAndAnalysis.Model.Spring(iJ - 1).KYStif.GivenValue

						ModelAndAnalysis.Model.Constraint(lI - 1).DXCon = ModelAndAnalysis.Model.Constraint(lI - 1).DXCon Or ModelAndAnalysis.Model.Constraint(iI - 1).DXCon
						ModelAndAnalysis.Model.Constraint(lI - 1).DYCon = ModelAndAnalysis.Model.Constraint(lI - 1).DYCon Or ModelAndAnalysis.Model.Constraint(iI - 1).DYCon

						ModelAndAnalysis.Model.Constraint(lJ - 1).DXCon = ModelAndAnalysis.Model.Constraint(lJ - 1).DXCon Or ModelAndAnalysis.Model.Constraint(iJ - 1).DXCon
						ModelAndAnalysis.Model.Constraint(lJ - 1).DYCon = ModelAndAnalysis.Model.Constraint(lJ - 1).DYCon Or ModelAndAnalysis.Model.Constraint(iJ - 1).DYCon

						' Both old nodes are left without elements here, so they are removed
						' together in a single call.
						Dim nodes1() As Long = New Long() {iI, iJ}
						ModelAndAnalysis.Model.RemoveNodes(nodes1)
					Case ModelAndAnalysis.Model.IsNodeConnected(iI) = False AndAlso ModelAndAnalysis.Model.IsNodeConnected(iJ) = True
						ModelAndAnalysis.Model.NodalLoad(lI - 1).FX.GivenValue += ModelAndAnalysis.Model.NodalLoad(iI - 1).FX.GivenValue
						ModelAndAnalysis.Model.NodalLoad(lI - 1).FY.GivenValue += ModelAndAnalysis.Model.NodalLoad(iI - 1).FY.GivenValue

						ModelAndAnalysis.Model.Spring(lI - 1).KXStif.GivenValue += ModelAndAnalysis.Model.Spring(iI - 1).KXStif.GivenValue
						ModelAndAnalysis.Model.Spring(lI - 1).KYStif.GivenValue += ModelAndAnalysis.Model.Spring(iI - 1).KYStif.GivenValue

						ModelAndAnalysis.Model.Constraint(lI - 1).DXCon = ModelAndAnalysis.Model.Constraint(lI - 1).DXCon Or ModelAndAnalysis.Model.Constraint(iI - 1).DXCon
						ModelAndAnalysis.Model.Constraint(lI - 1).DYCon = ModelAndAnalysis.Model.Constraint(lI - 1).DYCon Or ModelAndAnalysis.Model.Constraint(iI - 1).DYCon

						ModelAndAnalysis.Model.RemoveNode(iI, False)
					Case ModelAndAnalysis.Model.IsNodeConnected(iI) = True AndAlso ModelAndAnalysis.Model.IsNodeConnected(iJ) = False
						ModelAndAnalysis.Model.NodalLoad(lJ - 1).FX.GivenValue += ModelAndAnalysis.Model.NodalLoad(iJ - 1).FX.GivenValue
						ModelAndAnalysis.Model.NodalLoad(lJ - 1).FY.GivenValue += ModelAndAnalysis.Model.NodalLoad(iJ - 1).FY.GivenValue

						ModelAndAnalysis.Model.Spring(lJ - 1).KXStif.GivenValue += ModelAndAnalysis.Model.Spring(iJ - 1).KXStif.GivenValue
						ModelAndAnalysis.Model.Spring(lJ - 1).KYStif.GivenValue += ModelAndAnalysis.Model.Spring(iJ - 1).KYStif.GivenValue

						ModelAndAnalysis.Model.Constraint(lJ - 1).DXCon = ModelAndAnalysis.Model.Constraint(lJ - 1).DXCon Or ModelAndAnalysis.Model.Constraint(iJ - 1).DXCon
						ModelAndAnalysis.Model.Constraint(lJ - 1).DYCon = ModelAndAnalysis.Model.Constraint(lJ - 1).DYCon Or ModelAndAnalysis.Model.Constraint(iJ - 1).DYCon

						ModelAndAnalysis.Model.RemoveNode(iJ, False)
				End Select
			Next	' For i

			' The grid is rebuilt from the model, and then the moved elements are selected again.
			' Their numbers are unchanged, since moving only re-points their end nodes.
			LoadElementsGrid()

			DataGridView1.CurrentCell = DataGridView1.Rows(CInt(rows(nCount - 1) - 1)).Cells(0)
			For r = 1 To rows.Length
				DataGridView1.Rows(CInt(rows(r - 1) - 1)).Selected = True
			Next
		End If
		' ========================================================================
		If RadioButton2.Checked Then
			' In copy mode, copy j is shifted by j times the entered translation, always measured
			' from the source element. For example, tX = 2 with 3 copies places copies at offsets
			' 2, 4 and 6.
			Dim nTimes As Integer = CInt(NumCopies.Value)
			Dim PX As Double = tX
			Dim PY As Double = tY

			For j = 1 To nTimes
				tX = PX * j
				tY = PY * j	' Numerical Addition or Multiplication

				For r = 1 To nCount
					i = CInt(rows(r - 1))
					iI = ModelAndAnalysis.Model.Element(i - 1).NodeI
					iJ = ModelAndAnalysis.Model.Element(i - 1).NodeJ

					' Each copy keeps the source element's material and section.
					Dim Material As Long = ModelAndAnalysis.Model.Element(i - 1).Material
					Dim Section As Long = ModelAndAnalysis.Model.Element(i - 1).Section

					Dim tI As MathGeometry.TwoDPoint
					tI.X = ModelAndAnalysis.Model.Node(iI - 1).X.GivenValue + tX
					tI.Y = ModelAndAnalysis.Model.Node(iI - 1).Y.GivenValue + tY

					Dim tJ As MathGeometry.TwoDPoint
					tJ.X = ModelAndAnalysis.Model.Node(iJ - 1).X.GivenValue + tX
					tJ.Y = ModelAndAnalysis.Model.Node(iJ - 1).Y.GivenValue + tY

					Ni = ModelAndAnalysis.Model.FindNode(tI, 0)
					Nj = ModelAndAnalysis.Model.FindNode(tJ, 0)

					' When neither translated end has a node, both are appended and joined by a
					' new element. The branches below need at least one found node, so each pass
					' adds exactly one element.
					If Ni = 0 AndAlso Nj = 0 Then
						' ****************************************************  New Element 2Nodes
						ModelAndAnalysis.Model.AddNode(ModelAndAnalysis.Model.Node(iI - 1).X.GivenValue + tX, ModelAndAnalysis.Model.Node(iI - 1).Y.GivenValue + tY)
						ModelAndAnalysis.Model.AddNode(ModelAndAnalysis.Model.Node(iJ - 1).X.GivenValue + tX, ModelAndAnalysis.Model.Node(iJ - 1).Y.GivenValue + tY)
						newNi = ModelAndAnalysis.Model.NodeCount() - 1
						newNJ = ModelAndAnalysis.Model.NodeCount()
						ModelAndAnalysis.Model.AddElement(Material, Section, newNi, newNJ)
						' -------------------------------------------------------------------------
						If ModelAndAnalysis.Model.IsNodeConnected(iI) AndAlso ModelAndAnalysis.Model.IsNodeConnected(iJ) Then
							' You cannot move both nodes if NOT ALLOWED
						Else
							' A source node that IsNodeConnected reports as unused after the new
							' element was added is removed here.
							If ModelAndAnalysis.Model.IsNodeConnected(iI) AndAlso ModelAndAnalysis.Model.IsNodeConnected(iJ) = False Then
								' The i is slave but the J node can move!
								ModelAndAnalysis.Model.RemoveNode(iJ, False)
							ElseIf ModelAndAnalysis.Model.IsNodeConnected(iI) = False AndAlso ModelAndAnalysis.Model.IsNodeConnected(iJ) Then
								' The J is slave but the i node can move!
								ModelAndAnalysis.Model.RemoveNode(iI, False)
							ElseIf ModelAndAnalysis.Model.IsNodeConnected(iI) = False AndAlso ModelAndAnalysis.Model.IsNodeConnected(iJ) Then
								Dim arrNodes() As Long = New Long() {iI, iJ}
								ModelAndAnalysis.Model.RemoveNodes(arrNodes)
							End If
						End If
					End If

					If Ni <> 0 AndAlso Nj <> 0 Then
						' *****************************************************All New Element
						ModelAndAnalysis.Model.AddElement(Material, Section, Ni, Nj)
					ElseIf Ni <> 0 AndAlso Nj = 0 Then
						' ************************************************J New Node
						ModelAndAnalysis.Model.AddNode(ModelAndAnalysis.Model.Node(iJ - 1).X.GivenValue + tX, ModelAndAnalysis.Model.Node(iJ - 1).Y.GivenValue + tY)
						' The newly appended node is the last one, so the node count is its
						' number.
						Dim JN As Long = ModelAndAnalysis.Model.NodeCount()
						ModelAndAnalysis.Model.AddElement(Material, Section, Ni, JN)
					ElseIf Ni = 0 AndAlso Nj <> 0 Then
						' ==================================================I Node Result New Node
						ModelAndAnalysis.Model.AddNode(ModelAndAnalysis.Model.Node(iI - 1).X.GivenValue + tX, ModelAndAnalysis.Model.Node(iI - 1).Y.GivenValue + tY)
						Dim [iN] As Long = ModelAndAnalysis.Model.NodeCount()
						ModelAndAnalysis.Model.AddElement(Material, Section, [iN], Nj)
					End If

					' The code treats the element just added as the last one, NumELEMENTS - 1, and
					' gives it the source element's elemental load components.
					If CheckCopyLoads.Checked Then
						ModelAndAnalysis.Model.ElementalLoad(ModelAndAnalysis.Model.NumELEMENTS - 1).ForceX.GivenValue = ModelAndAnalysis.Model.ElementalLoad(i - 1).ForceX.GivenValue
						ModelAndAnalysis.Model.ElementalLoad(ModelAndAnalysis.Model.NumELEMENTS - 1).ForceY.GivenValue = ModelAndAnalysis.Model.ElementalLoad(i - 1).ForceY.GivenValue
					End If

				Next	' r = 1 To RowCount
			Next

			LoadElementsGrid()	
			' The grid is rebuilt, and the current cell is placed on the last element before the
			' source rows and every new copy are selected.
			DataGridView1.CurrentCell = DataGridView1.Rows(ModelAndAnalysis.Model.NumELEMENTS - 1).Cells(0)
			For nAdd = 1 To nCount
				Dim Add = rows(nAdd - 1)
				DataGridView1.Rows(CInt(Add - 1)).Selected = True
			Next

			' The new copies are the last nTotal elements. For example, 3 selected elements with 2
			' copies, added to 10 elements, give nTotal 6 and select elements 11 to 16.
			nTotal = CLng(nCount * NumCopies.Value)
			For nMulti = 1 To nTotal
				NewElementNum = ModelAndAnalysis.Model.NumELEMENTS - nTotal + nMulti
				DataGridView1.Rows(NewElementNum - 1).Selected = True
			Next
		End If

		' =========================================
		ModelRenderer.PaintToPictureBox(My.Forms.FrmMain.PictureBox1, TrussSession.CurrentInput, TrussSession.Display)
		DrawSelectedElements()
		ViewHelpers.RecordModelChange()
		UpdateNavigationButtons()
	End Sub
'--------------------------------------------------------------------------------------------------
' Deselect elements by Material and/or Section
'--------------------------------------------------------------------------------------------------
	Private Sub DeselectByFilter(
		ByVal sender As Object,
		ByVal e As EventArgs
		) Handles BtnDeselectByFilter.Click

		' A combo box index is 0-based while material and section numbers start at 1, hence the +1
		' below. For example, index 2 matches material 3.
		Dim D1 As Integer = ComboBox3.SelectedIndex
		Dim D2 As Integer = ComboBox4.SelectedIndex
		Dim i As Integer
		' ---------------------------------- 
		If (CheckBox1.Checked Or CheckBox2.Checked) = False Then Return
		' ----------------------------------
		If CheckBox1.Checked AndAlso CheckBox2.Checked = False Then
			' Grid row i shows element i + 1, so each row is cleared by the same index as the
			' model element. Rows that do not match keep their current selection state.
			For i = 0 To ModelAndAnalysis.Model.NumELEMENTS - 1
				If (ModelAndAnalysis.Model.Element(i).Material = D1 + 1) Then
					DataGridView1.Rows(i).Selected = False
				End If
			Next
		End If
		' ----------------------------------------------------------------------------------
		If CheckBox1.Checked = False AndAlso CheckBox2.Checked Then
			' With only the section box checked, every element whose section matches is
			' deselected.
			For i = 0 To ModelAndAnalysis.Model.NumELEMENTS - 1
				If (ModelAndAnalysis.Model.Element(i).Section = D2 + 1) Then
					DataGridView1.Rows(i).Selected = False
				End If
			Next
		End If
		' ----------------------------------------------------------------------------------
		If CheckBox1.Checked AndAlso CheckBox2.Checked Then
			For i = 0 To ModelAndAnalysis.Model.NumELEMENTS - 1
				' With both boxes checked, an element must match both the material and the section
				' to be deselected.
				If (ModelAndAnalysis.Model.Element(i).Material = D1 + 1 AndAlso ModelAndAnalysis.Model.Element(i).Section = D2 + 1) Then
					DataGridView1.Rows(i).Selected = False
				End If
			Next
		End If
		' ----------------------------------
		DrawSelectedElements()
	End Sub

	''' <summary>
	''' Adds matching rows to the current selection without clearing it first, using the same three
	''' cases and the same +1 index rule as DeselectByFilter.
	''' </summary>
	Private Sub SelectByFilter(
		ByVal sender As Object,
		ByVal e As EventArgs
		) Handles BtnSelectByFilter.Click

		Dim D1 As Integer = ComboBox3.SelectedIndex
		Dim D2 As Integer = ComboBox4.SelectedIndex
		Dim i As Integer

		If (CheckBox1.Checked Or CheckBox2.Checked) = False Then Return
	
		If CheckBox1.Checked AndAlso CheckBox2.Checked = False Then
			For i = 0 To ModelAndAnalysis.Model.NumELEMENTS - 1
				If (ModelAndAnalysis.Model.Element(i).Material = D1 + 1) Then
					DataGridView1.Rows(i).Selected = True
				End If
			Next
		End If
	
		If CheckBox1.Checked = False AndAlso CheckBox2.Checked Then
			For i = 0 To ModelAndAnalysis.Model.NumELEMENTS - 1
				If (ModelAndAnalysis.Model.Element(i).Section = D2 + 1) Then
					DataGridView1.Rows(i).Selected = True
				End If
			Next
		End If
	
		If CheckBox1.Checked AndAlso CheckBox2.Checked Then
			For i = 0 To ModelAndAnalysis.Model.NumELEMENTS - 1
				If (ModelAndAnalysis.Model.Element(i).Material = D1 + 1 AndAlso ModelAndAnalysis.Model.Element(i).Section = D2 + 1) Then
					DataGridView1.Rows(i).Selected = True
				End If
			Next
		End If

		' The drawing is updated to show the enlarged selection.
		DrawSelectedElements()
	End Sub
'--------------------------------------------------------------------------------------------------
' Handles the Unselect Event handler 
'--------------------------------------------------------------------------------------------------
	Private Sub ClearSelectionClick(sender As Object, e As EventArgs) Handles BtnClearSelection.Click

		' Clearing the grid selection also clears the highlighted elements in the drawing, and it
		' is recorded as a model change before the navigation buttons are refreshed.
		DataGridView1.ClearSelection()
		DrawSelectedElements()
		ViewHelpers.RecordModelChange()
		UpdateNavigationButtons()

	End Sub
End Class

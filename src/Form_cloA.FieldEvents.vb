' Event handlers for the input controls of Form_cloA. While the user types, KeyPress handlers
' discard unwanted keys. On entry, a box selects its whole text, and some boxes put "0" into an
' empty box instead. On leaving, a box parses its text with Val and rewrites it in a fixed decimal
' format; the curve fields then also run clo_main_VBA.clo_L and/or clo_L2. Check boxes and option
' buttons work only through the Enabled, ForeColor and Text properties of related controls, and
' some labels are switched by more than one check box.
Option Strict Off
Option Explicit On
Partial Friend Class Form_cloA
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' The key filter lets through only digits, backspace and the decimal point. Setting Handled to
	''' True stops any other character from reaching the box, so typing "a" does nothing and typing
	''' "5" or "." is inserted.
	''' </summary>
	Private Sub Text_WR_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text_WR.KeyPress
		' The parenthesised test is true for any character outside '0' to '9', and both And terms
		' must also hold. So '/' is rejected, while backspace and '.' pass. A second '.' also
		' passes, and the later Val reads only up to it: "1.2.3" becomes 1.2.
		If (eventArgs.KeyChar < "0"c Or eventArgs.KeyChar > "9"c) And eventArgs.KeyChar <> vbBack And eventArgs.KeyChar <> "." Then
			eventArgs.Handled = True
		End If
	End Sub
	
	
	''' <summary>
	''' Same digit, backspace and point filter as Text_WR; the Leave handler below rewrites what was
	''' typed to three decimals.
	''' </summary>
	Private Sub Text_dWL1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text_dWL1.KeyPress
		If (eventArgs.KeyChar < "0"c Or eventArgs.KeyChar > "9"c) And eventArgs.KeyChar <> vbBack And eventArgs.KeyChar <> "." Then
			eventArgs.Handled = True
		End If
	End Sub
	''' <summary>
	''' Same filter for the second left-side value box.
	''' </summary>
	Private Sub Text_dWL2_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text_dWL2.KeyPress
		If (eventArgs.KeyChar < "0"c Or eventArgs.KeyChar > "9"c) And eventArgs.KeyChar <> vbBack And eventArgs.KeyChar <> "." Then
			eventArgs.Handled = True
		End If
	End Sub
	
	''' <summary>
	''' Same filter for the first right-side value box.
	''' </summary>
	Private Sub Text_dWR1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text_dWR1.KeyPress
		If (eventArgs.KeyChar < "0"c Or eventArgs.KeyChar > "9"c) And eventArgs.KeyChar <> vbBack And eventArgs.KeyChar <> "." Then
			eventArgs.Handled = True
		End If
	End Sub
	''' <summary>
	''' Same filter for the second right-side value box.
	''' </summary>
	Private Sub Text_dWR2_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text_dWR2.KeyPress
		If (eventArgs.KeyChar < "0"c Or eventArgs.KeyChar > "9"c) And eventArgs.KeyChar <> vbBack And eventArgs.KeyChar <> "." Then
			eventArgs.Handled = True
		End If
	End Sub
	
	''' <summary>
	''' Same filter; the box's Leave handler formats it to three decimals.
	''' </summary>
	Private Sub Txt_No_Pitch_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Txt_No_Pitch.KeyPress
		If (eventArgs.KeyChar < "0"c Or eventArgs.KeyChar > "9"c) And eventArgs.KeyChar <> vbBack And eventArgs.KeyChar <> "." Then
			eventArgs.Handled = True
		End If
	End Sub
	''' <summary>
	''' Same filter; the Leave handler rounds this box to one decimal.
	''' </summary>
	Private Sub Txt_IPNo_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Txt_IPNo.KeyPress
		If (eventArgs.KeyChar < "0"c Or eventArgs.KeyChar > "9"c) And eventArgs.KeyChar <> vbBack And eventArgs.KeyChar <> "." Then
			eventArgs.Handled = True
		End If
	End Sub
	''' <summary>
	''' Same filter; the Leave handler rounds this box to one decimal.
	''' </summary>
	Private Sub Txt_IPTxt_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Txt_IPTxt.KeyPress
		If (eventArgs.KeyChar < "0"c Or eventArgs.KeyChar > "9"c) And eventArgs.KeyChar <> vbBack And eventArgs.KeyChar <> "." Then
			eventArgs.Handled = True
		End If
	End Sub
	''' <summary>
	''' Same filter, although the Leave handler rounds this box to a whole number, so a typed
	''' fraction such as "3.8" ends up as "4".
	''' </summary>
	Private Sub Txt_StartIP_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Txt_StartIP.KeyPress
		If (eventArgs.KeyChar < "0"c Or eventArgs.KeyChar > "9"c) And eventArgs.KeyChar <> vbBack And eventArgs.KeyChar <> "." Then
			eventArgs.Handled = True
		End If
	End Sub
	''' <summary>
	''' Same digit, backspace and point filter as the other boxes.
	''' </summary>
	Private Sub Text_TkyoriS_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs)
		If (eventArgs.KeyChar < "0"c Or eventArgs.KeyChar > "9"c) And eventArgs.KeyChar <> vbBack And eventArgs.KeyChar <> "." Then
			eventArgs.Handled = True
		End If
	End Sub
	
	''' <summary>
	''' With the sign characters allowed, text such as "-12.5" reaches Val, which reads it as -12.5.
	''' </summary>
	Private Sub Txt_StartNo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_StartNo.KeyPress
		
		' This field also accepts "-" and "+".
		If (e.KeyChar < "0"c Or e.KeyChar > "9"c) And e.KeyChar <> vbBack And e.KeyChar <> "." And e.KeyChar <> "-" And e.KeyChar <> "+" Then
			e.Handled = True
		End If
		
	End Sub
	
	''' <summary>
	''' Same filter; the Leave handler keeps one decimal.
	''' </summary>
	Private Sub Text_NOtxt_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text_NOtxt.KeyPress
		If (eventArgs.KeyChar < "0"c Or eventArgs.KeyChar > "9"c) And eventArgs.KeyChar <> vbBack And eventArgs.KeyChar <> "." Then
			eventArgs.Handled = True
		End If
	End Sub
	''' <summary>
	''' Same filter; the Leave handler keeps three decimals.
	''' </summary>
	Private Sub Text_NOtxt_Off_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text_NOtxt_Off.KeyPress
		If (eventArgs.KeyChar < "0"c Or eventArgs.KeyChar > "9"c) And eventArgs.KeyChar <> vbBack And eventArgs.KeyChar <> "." Then
			eventArgs.Handled = True
		End If
	End Sub
	
	''' <summary>
	''' Same filter; the Leave handler keeps three decimals.
	''' </summary>
	Private Sub Txt_SNoOff_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Txt_SNoOff.KeyPress
		If (eventArgs.KeyChar < "0"c Or eventArgs.KeyChar > "9"c) And eventArgs.KeyChar <> vbBack And eventArgs.KeyChar <> "." Then
			eventArgs.Handled = True
		End If
	End Sub
	''' <summary>
	''' Same filter; the Leave handler keeps three decimals.
	''' </summary>
	Private Sub Text_BL_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text_BL.KeyPress
		If (eventArgs.KeyChar < "0"c Or eventArgs.KeyChar > "9"c) And eventArgs.KeyChar <> vbBack And eventArgs.KeyChar <> "." Then
			eventArgs.Handled = True
		End If
	End Sub
	
	''' <summary>
	''' Same filter; the Leave handler keeps one decimal.
	''' </summary>
	Private Sub Text_NO_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text_NO.KeyPress
		If (eventArgs.KeyChar < "0"c Or eventArgs.KeyChar > "9"c) And eventArgs.KeyChar <> vbBack And eventArgs.KeyChar <> "." Then
			eventArgs.Handled = True
		End If
	End Sub
	''' <summary>
	''' The filter applies to keys typed into the combo box's edit area, so only digits, backspace
	''' and the point can be typed there.
	''' </summary>
	Private Sub Comb_scl_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Comb_scl.KeyPress
		If (eventArgs.KeyChar < "0"c Or eventArgs.KeyChar > "9"c) And eventArgs.KeyChar <> vbBack And eventArgs.KeyChar <> "." Then
			eventArgs.Handled = True
		End If
	End Sub
	
	''' <summary>
	''' Val reads the leading number and Format writes it with three decimals: "12.5" becomes
	''' "12.500", and an empty or non-numeric box becomes "0.000". The box is rewritten before clo_L
	''' runs, and only clo_L is called for this field.
	''' </summary>
	Private Sub Text_cloA_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text_cloA.Leave
		Text_cloA.Text = Format(Val(Text_cloA.Text), "0.000")
		clo_main_VBA.clo_L()
	End Sub
	''' <summary>
	''' Mirrors Text_cloA_Leave, but only clo_L2 runs for this field.
	''' </summary>
	Private Sub Text_cloA2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text_cloA2.Leave
		Text_cloA2.Text = Format(Val(Text_cloA2.Text), "0.000")
		clo_main_VBA.clo_L2()
	End Sub
	''' <summary>
	''' This value feeds both computations, so after formatting, clo_L runs and then clo_L2.
	''' </summary>
	Private Sub Text_cloR1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text_cloR1.Leave
		Text_cloR1.Text = Format(Val(Text_cloR1.Text), "0.000")
		clo_main_VBA.clo_L()
		clo_main_VBA.clo_L2()
	End Sub
	''' <summary>
	''' Formats to three decimals, then runs clo_L followed by clo_L2, as for R1.
	''' </summary>
	Private Sub Text_cloR2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text_cloR2.Leave
		Text_cloR2.Text = Format(Val(Text_cloR2.Text), "0.000")
		clo_main_VBA.clo_L()
		clo_main_VBA.clo_L2()
	End Sub
	''' <summary>
	''' Formats to three decimals, then runs clo_L followed by clo_L2, as for R1 and R2.
	''' </summary>
	Private Sub Text_cloRe_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text_cloRe.Leave
		Text_cloRe.Text = Format(Val(Text_cloRe.Text), "0.000")
		clo_main_VBA.clo_L()
		clo_main_VBA.clo_L2()
	End Sub
	
	''' <summary>
	''' Normalises the value to three decimals, with no recomputation.
	''' </summary>
	Private Sub Text_pit_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text_pit.Leave
		Text_pit.Text = Format(Val(Text_pit.Text), "0.000")
	End Sub
	''' <summary>
	''' The "0" format drops the fraction by rounding, so "12.7" becomes "13" and empty text becomes
	''' "0".
	''' </summary>
	Private Sub Text_dvi_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text_dvi.Leave
		Text_dvi.Text = Format(Val(Text_dvi.Text), "0")
	End Sub
	''' <summary>
	''' With Option Strict Off, eventSender.Checked is resolved at run time. Only the newly checked
	''' button acts, because the handler of the other button sets the opposite states when that one
	''' is checked.
	''' </summary>
	Private Sub Opt_pit_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Opt_pit.CheckedChanged
		If eventSender.Checked Then
			Text_pit.Enabled = True
			Text_dvi.Enabled = False
			Label10.Enabled = True
			Label9.Enabled = False
		End If
	End Sub
	''' <summary>
	''' Mirror of Opt_pit: makes the division box and its label usable and disables the pitch pair.
	''' </summary>
	Private Sub Opt_dvi_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Opt_dvi.CheckedChanged
		If eventSender.Checked Then
			Text_dvi.Enabled = True
			Text_pit.Enabled = False
			Label9.Enabled = True
			Label10.Enabled = False
		End If
	End Sub
	
	
	''' <summary>
	''' Lbl_WL2 is also switched by Chk_dWL, so its state follows whichever of the two boxes changed
	''' last.
	''' </summary>
	Private Sub Chk_WL_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Chk_WL.CheckStateChanged
		If Chk_WL.CheckState = CheckState.Checked Then
			Text_WL.Enabled = True
			Lbl_WL2.Enabled = True
		Else
			Text_WL.Enabled = False
			Lbl_WL2.Enabled = False
		End If
	End Sub
	''' <summary>
	''' Lbl_WR1 is also switched by Chk_dWR, so the last change among those two boxes decides it.
	''' </summary>
	Private Sub Chk_WR_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Chk_WR.CheckStateChanged
		If Chk_WR.CheckState = CheckState.Checked Then
			Text_WR.Enabled = True
			Lbl_WR1.Enabled = True
		Else
			Text_WR.Enabled = False
			Lbl_WR1.Enabled = False
		End If
	End Sub
	
	''' <summary>
	''' Toggles both left-side value boxes together with their labels. Lbl_WL2 is shared with
	''' Chk_WL.
	''' </summary>
	Private Sub Chk_dWL_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Chk_dWL.CheckStateChanged
		If Chk_dWL.CheckState = CheckState.Checked Then
			Text_dWL1.Enabled = True
			Text_dWL2.Enabled = True
			Lbl_WL1.Enabled = True
			Lbl_WL2.Enabled = True
			Label15.Enabled = True
		Else
			Text_dWL1.Enabled = False
			Text_dWL2.Enabled = False
			Lbl_WL1.Enabled = False
			Lbl_WL2.Enabled = False
			Label15.Enabled = False
			
		End If
		' The two option buttons stay usable while either left or right is checked.
		' Chk_dWR_CheckStateChanged repeats this exact test, so the result does not depend on
		' which box changed.
		If Chk_dWL.CheckState = CheckState.Checked Or Chk_dWR.CheckState = CheckState.Checked Then
			Opt_Suritu.Enabled = True
			Opt_Kousuri.Enabled = True
		Else
			
			Opt_Suritu.Enabled = False
			Opt_Kousuri.Enabled = False
		End If
	End Sub
	''' <summary>
	''' Right-side counterpart of Chk_dWL_CheckStateChanged. Lbl_WR1 is shared with Chk_WR.
	''' </summary>
	Private Sub Chk_dWR_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Chk_dWR.CheckStateChanged
		If Chk_dWR.CheckState = CheckState.Checked Then
			Text_dWR1.Enabled = True
			Text_dWR2.Enabled = True
			Lbl_WR1.Enabled = True
			Lbl_WR2.Enabled = True
			Label16.Enabled = True
			Label17.Enabled = True
		Else
			Text_dWR1.Enabled = False
			Text_dWR2.Enabled = False
			Lbl_WR1.Enabled = False
			Lbl_WR2.Enabled = False
			Label16.Enabled = False
			Label17.Enabled = False
		End If
		' Same either-side test as in Chk_dWL_CheckStateChanged.
		If Chk_dWL.CheckState = CheckState.Checked Or Chk_dWR.CheckState = CheckState.Checked Then
			Opt_Suritu.Enabled = True
			Opt_Kousuri.Enabled = True
		Else
			
			Opt_Suritu.Enabled = False
			Opt_Kousuri.Enabled = False
		End If
	End Sub
	
	''' <summary>
	''' On entering the box, its whole text is selected so that typing replaces it.
	''' </summary>
	Private Sub Text_WL_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text_WL.Enter
		With Text_WL
			Dim selPos As Integer
			' Searching the text within itself gives 1 when the box has text and 0 when it is
			' empty. A non-empty box therefore gets its selection starting at 0 and covering its
			' full length.
			selPos = InStr((.Text), .Text)
			If selPos > 0 Then
				.SelectionStart = selPos - 1
				.SelectionLength = Len(.Text)
			End If
		End With
	End Sub
	
	''' <summary>
	''' Selects all text on entry, as in Text_WL_Enter.
	''' </summary>
	Private Sub Text_WR_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text_WR.Enter
		With Text_WR
			Dim selPos As Integer
			selPos = InStr((.Text), .Text)
			If selPos > 0 Then
				.SelectionStart = selPos - 1
				.SelectionLength = Len(.Text)
			End If
		End With
	End Sub
	
	
	''' <summary>
	''' Selects all text on entry.
	''' </summary>
	Private Sub Text_dWL1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text_dWL1.Enter
		With Text_dWL1
			Dim selPos As Integer
			selPos = InStr((.Text), .Text)
			If selPos > 0 Then
				.SelectionStart = selPos - 1
				.SelectionLength = Len(.Text)
			End If
		End With
	End Sub
	''' <summary>
	''' Selects all text on entry.
	''' </summary>
	Private Sub Text_dWL2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text_dWL2.Enter
		With Text_dWL2
			Dim selPos As Integer
			selPos = InStr((.Text), .Text)
			If selPos > 0 Then
				.SelectionStart = selPos - 1
				.SelectionLength = Len(.Text)
			End If
		End With
	End Sub
	
	
	''' <summary>
	''' Selects all text on entry.
	''' </summary>
	Private Sub Text_dWR1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text_dWR1.Enter
		With Text_dWR1
			Dim selPos As Integer
			selPos = InStr((.Text), .Text)
			If selPos > 0 Then
				.SelectionStart = selPos - 1
				.SelectionLength = Len(.Text)
			End If
		End With
	End Sub
	
	''' <summary>
	''' Selects all text on entry.
	''' </summary>
	Private Sub Text_dWR2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text_dWR2.Enter
		With Text_dWR2
			Dim selPos As Integer
			selPos = InStr((.Text), .Text)
			If selPos > 0 Then
				.SelectionStart = selPos - 1
				.SelectionLength = Len(.Text)
			End If
		End With
	End Sub
	
	
	''' <summary>
	''' Selects all text on entry; an empty box is left empty.
	''' </summary>
	Private Sub Txt_No_Pitch_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_No_Pitch.Enter
		With Txt_No_Pitch
			Dim selPos As Integer
			selPos = InStr((.Text), .Text)
			If selPos > 0 Then
				.SelectionStart = selPos - 1
				.SelectionLength = Len(.Text)
			End If
		End With
	End Sub
	''' <summary>
	''' Selects all text on entry; an empty box is left empty.
	''' </summary>
	Private Sub Txt_IPNo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_IPNo.Enter
		With Txt_IPNo
			Dim selPos As Integer
			selPos = InStr((.Text), .Text)
			If selPos > 0 Then
				.SelectionStart = selPos - 1
				.SelectionLength = Len(.Text)
			End If
		End With
	End Sub
	''' <summary>
	''' Selects all text on entry; an empty box is left empty.
	''' </summary>
	Private Sub Txt_IPTxt_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_IPTxt.Enter
		With Txt_IPTxt
			Dim selPos As Integer
			selPos = InStr((.Text), .Text)
			If selPos > 0 Then
				.SelectionStart = selPos - 1
				.SelectionLength = Len(.Text)
			End If
		End With
	End Sub
	
	''' <summary>
	''' Rewrites the left value with three decimals, so "4" becomes "4.000".
	''' </summary>
	Private Sub Text_WL_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text_WL.Leave
		Text_WL.Text = Format(Val(Text_WL.Text), "0.000")
	End Sub
	
	''' <summary>
	''' Rewrites the right value with three decimals.
	''' </summary>
	Private Sub Text_WR_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text_WR.Leave
		Text_WR.Text = Format(Val(Text_WR.Text), "0.000")
	End Sub
	
	Private Sub Text_dWL1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text_dWL1.Leave
		Text_dWL1.Text = Format(Val(Text_dWL1.Text), "0.000")
	End Sub
	Private Sub Text_dWL2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text_dWL2.Leave
		Text_dWL2.Text = Format(Val(Text_dWL2.Text), "0.000")
	End Sub
	
	Private Sub Text_dWR1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text_dWR1.Leave
		Text_dWR1.Text = Format(Val(Text_dWR1.Text), "0.000")
	End Sub
	Private Sub Text_dWR2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text_dWR2.Leave
		Text_dWR2.Text = Format(Val(Text_dWR2.Text), "0.000")
	End Sub
	

	''' <summary>
	''' Runs on both check and uncheck. The first three lines run on every change, whichever way it
	''' goes.
	''' </summary>
	Private Sub Opt_Side_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Opt_Side.CheckedChanged
		Text_cloR1.Enabled = True
		Opt_cloL.Enabled = True
		Opt_cloR.Enabled = True
		' When checked, this mode turns the caption red-violet, enables Opt_KA and Opt_KE, and
		' disables Grp_Kihon. Unchecking reverses all of these.
		If sender.Checked = True Then
			sender.ForeColor = System.Drawing.Color.Magenta
			Opt_KA.Enabled = True
			Opt_KE.Enabled = True
			Grp_Kihon.Enabled = False
			' The caption switches between an end-point radius R2 wording in this mode and a plain
			' radius R wording otherwise.
			Lbl_R2.Text = "終点曲線半径 R2："
		Else
			sender.ForeColor = System.Drawing.Color.Black
			Opt_KA.Enabled = False
			Opt_KE.Enabled = False
			Grp_Kihon.Enabled = True
			Lbl_R2.Text = "曲線半径        R："
		End If
	End Sub
	
	''' <summary>
	''' Opt_cloL and Opt_cloR are disabled on every change of this button. Grp_Kihon ends up enabled
	''' exactly while this button is checked.
	''' </summary>
	Private Sub Opt_BothSide_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Opt_BothSide.CheckedChanged
		Opt_cloL.Enabled = False
		Opt_cloR.Enabled = False
		If sender.Checked = True Then
			sender.ForeColor = System.Drawing.Color.Magenta
			Grp_Kihon.Enabled = True
		Else
			sender.ForeColor = System.Drawing.Color.Black
			Grp_Kihon.Enabled = False
		End If
	End Sub
	''' <summary>
	''' Like the other Enter handlers, except that an empty box gets "0" (Option Strict Off converts
	''' the integer). That text is not selected, so new digits are typed after it.
	''' </summary>
	Private Sub Text_BL_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text_BL.Enter
		With Text_BL
			Dim selPos As Integer
			selPos = InStr((.Text), .Text)
			If selPos > 0 Then
				.SelectionStart = selPos - 1
				.SelectionLength = Len(.Text)
			Else
				.Text = 0
			End If
		End With
	End Sub
	
	''' <summary>
	''' Selects all text, or fills an empty box with "0".
	''' </summary>
	Private Sub Text_NO_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text_NO.Enter
		With Text_NO
			Dim selPos As Integer
			selPos = InStr((.Text), .Text)
			If selPos > 0 Then
				.SelectionStart = selPos - 1
				.SelectionLength = Len(.Text)
			Else
				.Text = 0
			End If
		End With
	End Sub
	
	''' <summary>
	''' Selects all text, or fills an empty box with "0".
	''' </summary>
	Private Sub Text_NOtxt_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text_NOtxt.Enter
		With Text_NOtxt
			Dim selPos As Integer
			selPos = InStr((.Text), .Text)
			If selPos > 0 Then
				.SelectionStart = selPos - 1
				.SelectionLength = Len(.Text)
			Else
				.Text = 0
			End If
		End With
	End Sub
	
	''' <summary>
	''' Selects all text, or fills an empty box with "0".
	''' </summary>
	Private Sub Text_NOtxt_Off_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text_NOtxt_Off.Enter
		With Text_NOtxt_Off
			Dim selPos As Integer
			selPos = InStr((.Text), .Text)
			If selPos > 0 Then
				.SelectionStart = selPos - 1
				.SelectionLength = Len(.Text)
			Else
				.Text = 0
			End If
		End With
	End Sub
	
	''' <summary>
	''' Selects all text, or fills an empty box with "0".
	''' </summary>
	Private Sub Txt_SNoOff_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_SNoOff.Enter
		With Txt_SNoOff
			Dim selPos As Integer
			selPos = InStr((.Text), .Text)
			If selPos > 0 Then
				.SelectionStart = selPos - 1
				.SelectionLength = Len(.Text)
			Else
				.Text = 0
			End If
		End With
	End Sub
	
	''' <summary>
	''' Selects all text, or fills an empty box with "0".
	''' </summary>
	Private Sub Txt_StartIP_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_StartIP.Enter
		With Txt_StartIP
			Dim selPos As Integer
			selPos = InStr((.Text), .Text)
			If selPos > 0 Then
				.SelectionStart = selPos - 1
				.SelectionLength = Len(.Text)
			Else
				.Text = 0
			End If
		End With
	End Sub
	
	''' <summary>
	''' Selects all text, or fills an empty box with "0". This box's key filter also allows signs.
	''' </summary>
	Private Sub Txt_StartNo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_StartNo.Enter
		With Txt_StartNo
			Dim selPos As Integer
			selPos = InStr((.Text), .Text)
			If selPos > 0 Then
				.SelectionStart = selPos - 1
				.SelectionLength = Len(.Text)
			Else
				.Text = 0
			End If
		End With
	End Sub
	
	''' <summary>
	''' Three decimals, the same as the curve fields, but without any recomputation.
	''' </summary>
	Private Sub Text_BL_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text_BL.Leave
		Text_BL.Text = Format(Val(Text_BL.Text), "0.000")
	End Sub
	
	''' <summary>
	''' One decimal: "7" becomes "7.0" and "7.26" becomes "7.3".
	''' </summary>
	Private Sub Text_NO_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text_NO.Leave
		Text_NO.Text = Format(Val(Text_NO.Text), "0.0")
	End Sub
	
	''' <summary>
	''' One decimal, like Text_NO.
	''' </summary>
	Private Sub Text_NOtxt_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text_NOtxt.Leave
		Text_NOtxt.Text = Format(Val(Text_NOtxt.Text), "0.0")
	End Sub
	
	''' <summary>
	''' Three decimals.
	''' </summary>
	Private Sub Text_NOtxt_Off_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text_NOtxt_Off.Leave
		Text_NOtxt_Off.Text = Format(Val(Text_NOtxt_Off.Text), "0.000")
	End Sub
	
	''' <summary>
	''' Three decimals.
	''' </summary>
	Private Sub Txt_SNoOff_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_SNoOff.Leave
		Txt_SNoOff.Text = Format(Val(Txt_SNoOff.Text), "0.000")
	End Sub
	
	''' <summary>
	''' Three decimals.
	''' </summary>
	Private Sub Txt_No_Pitch_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_No_Pitch.Leave
		Txt_No_Pitch.Text = Format(Val(Txt_No_Pitch.Text), "0.000")
	End Sub
	
	''' <summary>
	''' One decimal.
	''' </summary>
	Private Sub Txt_IPNo_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_IPNo.Leave
		Txt_IPNo.Text = Format(Val(Txt_IPNo.Text), "0.0")
	End Sub
	''' <summary>
	''' One decimal.
	''' </summary>
	Private Sub Txt_IPTxt_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_IPTxt.Leave
		Txt_IPTxt.Text = Format(Val(Txt_IPTxt.Text), "0.0")
	End Sub
	
	''' <summary>
	''' Whole number: the fraction is rounded away, so "3.8" becomes "4".
	''' </summary>
	Private Sub Txt_StartIP_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_StartIP.Leave
		Txt_StartIP.Text = Format(Val(Txt_StartIP.Text), "0")
	End Sub
	
End Class

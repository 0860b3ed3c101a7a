' Edits the settings of a graphic axis display. These are three display slots, each mapped to one
' of up to eight source axes, plus their ranges and directions, grid on/off and interval, snap,
' record count and three OLE colors. The caller fills the public properties (including Connect,
' AxisName and unit for axes 1 to 8) before showing the form. Load copies them into the controls.
' CmdOK_Click runs CheckInput, writes the controls back into the properties and sets Answer to
' True, while CmdCancel_Click sets Answer to False. The three color buttons write their property
' as soon as the color dialog returns OK, independent of OK or Cancel.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Friend Class GraphicAxisCtlSettingsForm
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Called from Load only when Language is True; every error inside is suppressed by On Error
    ''' Resume Next.
    ''' </summary>
    Private Sub Set_Fontvalue()
        On Error Resume Next
        Dim nmhv As Byte
        nmhv = Me.Font.GdiCharSet
    End Sub
	''' <summary>
	''' Indexed 0 to 2 for the X, Y and Z slots; each value is a source axis number from 1 to 8, or
	''' 0 when the slot is set to None.
	''' </summary>
	Private d_Axis(2) As Short
	Private d_Area(2) As Double
	Private d_Dir(2) As Boolean
	Private d_Grid As Boolean
	Private d_GridInterval As Double
	Private d_GridColor As Integer
	Private d_GridJikuColor As Integer
	Private d_AreaBackColor As Integer
	Private d_Snap As Boolean
	Private d_MemoryNum As Short
	''' <summary>
	''' Load reads indices 1 to 8 only; index 0 is never consulted.
	''' </summary>
	Private d_Connect(8) As Boolean
	Private d_AxisName(8) As String
	Private d_Unit(8) As String
	Private d_Answer As Boolean
	
	''' <summary>
	''' Maps a combo item index to a source axis number. Entry 0 is never assigned and stays 0,
	''' matching the None item. Entries past the connected axes also stay 0. For example, with only
	''' axes 2 and 5 connected, it holds 0, 2, 5, 0, 0, and so on.
	''' </summary>
	Private WkAxisList(8) As Short
	
	Public Property Answer() As Boolean
		Get
			Answer = d_Answer
		End Get
		Set(ByVal Value As Boolean)
			d_Answer = Value
		End Set
	End Property
	
	''' <summary>
	''' Being the Default property, form(i) reads or writes slot i directly.
	''' </summary>
	Default Public Property Axis(ByVal XYZ As Short) As Short
		Get
			Axis = d_Axis(XYZ)
		End Get
		Set(ByVal Value As Short)
			d_Axis(XYZ) = Value
		End Set
	End Property
	
	Public Property Area(ByVal XYZ As Short) As Double
		Get
			Area = d_Area(XYZ)
		End Get
		Set(ByVal Value As Double)
			d_Area(XYZ) = Value
		End Set
	End Property
	
	Public Property AxisDir(ByVal XYZ As Short) As Boolean
		Get
			AxisDir = d_Dir(XYZ)
		End Get
		Set(ByVal Value As Boolean)
			d_Dir(XYZ) = Value
		End Set
	End Property
	
	Public Property Grid() As Boolean
		Get
			Grid = d_Grid
		End Get
		Set(ByVal Value As Boolean)
			d_Grid = Value
		End Set
	End Property
	
	Public Property GridInterval() As Double
		Get
			GridInterval = d_GridInterval
		End Get
		Set(ByVal Value As Double)
			d_GridInterval = Value
		End Set
	End Property
	
	Public Property GridColor() As Integer
		Get
			GridColor = d_GridColor
		End Get
		Set(ByVal Value As Integer)
			d_GridColor = Value
		End Set
	End Property
	
	Public Property GridJikuColor() As Integer
		Get
			GridJikuColor = d_GridJikuColor
		End Get
		Set(ByVal Value As Integer)
			d_GridJikuColor = Value
		End Set
	End Property
	
	Public Property AreaBackColor() As Integer
		Get
			AreaBackColor = d_AreaBackColor
		End Get
		Set(ByVal Value As Integer)
			d_AreaBackColor = Value
		End Set
	End Property
	
	Public Property Snap() As Boolean
		Get
			Snap = d_Snap
		End Get
		Set(ByVal Value As Boolean)
			d_Snap = Value
		End Set
	End Property
	
	Public Property MemoryNum() As Short
		Get
			MemoryNum = d_MemoryNum
		End Get
		Set(ByVal Value As Short)
			d_MemoryNum = Value
		End Set
	End Property
	
	Public Property Connect(ByVal Axis As Short) As Boolean
		Get
			Connect = d_Connect(Axis)
		End Get
		Set(ByVal Value As Boolean)
			d_Connect(Axis) = Value
		End Set
	End Property
	
	Public Property AxisName(ByVal Axis As Short) As String
		Get
			AxisName = d_AxisName(Axis)
		End Get
		Set(ByVal Value As String)
			d_AxisName(Axis) = Value
		End Set
	End Property
	
	Public Property unit(ByVal Axis As Short) As String
		Get
			unit = d_Unit(Axis)
		End Get
		Set(ByVal Value As String)
			d_Unit(Axis) = Value
		End Set
	End Property
	
	
	''' <summary>
	''' All three combos share one item layout, so WkAxisList converts any of their indices to an
	''' axis number. Index 0 (None) has no unit, so the label is cleared. This also fires when Load
	''' sets SelectedIndex, which is after WkAxisList has been built.
	''' </summary>
	Private Sub _CmbAxis_0_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _CmbAxis_0.SelectedIndexChanged
		
		If _CmbAxis_0.SelectedIndex = 0 Then
			_LblUnit_0.Text = ""
		Else
			_LblUnit_0.Text = unit(WkAxisList(_CmbAxis_0.SelectedIndex))
		End If
		
	End Sub
	
	''' <summary>
	''' Same as the slot 0 handler, for the Y slot's unit label.
	''' </summary>
	Private Sub _CmbAxis_1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _CmbAxis_1.SelectedIndexChanged
		
		If _CmbAxis_1.SelectedIndex = 0 Then
			_LblUnit_1.Text = ""
		Else
			_LblUnit_1.Text = unit(WkAxisList(_CmbAxis_1.SelectedIndex))
		End If
		
	End Sub
	
	''' <summary>
	''' Same as the slot 0 handler, for the Z slot's unit label.
	''' </summary>
	Private Sub _CmbAxis_2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _CmbAxis_2.SelectedIndexChanged
		
		If _CmbAxis_2.SelectedIndex = 0 Then
			_LblUnit_2.Text = ""
		Else
			_LblUnit_2.Text = unit(WkAxisList(_CmbAxis_2.SelectedIndex))
		End If
		
	End Sub
	
	Private Sub CmdAreaBackColor_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdAreaBackColor.Click
		' The property holds an OLE color integer; it is converted so the dialog opens on the
		' current color.
		CDlColor.Color = System.Drawing.ColorTranslator.FromOle(AreaBackColor)
		If CDlColor.ShowDialog() = DialogResult.OK Then
			CmdAreaBackColor.BackColor = CDlColor.Color
			' Stored immediately, so a later Cancel does not undo this color choice.
			AreaBackColor = System.Drawing.ColorTranslator.ToOle(CDlColor.Color)
		Else
			
		End If
	End Sub
	
	''' <summary>
	''' Only Answer is cleared; the properties keep whatever values they had, including colors
	''' chosen during this session.
	''' </summary>
	Private Sub CmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdCancel.Click
		d_Answer = False
		Me.Close()
	End Sub
	
	Private Sub CmdGridColor_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdGridColor.Click
		CDlColor.Color = System.Drawing.ColorTranslator.FromOle(GridColor)
		If CDlColor.ShowDialog() = DialogResult.OK Then
			CmdGridColor.BackColor = CDlColor.Color
			GridColor = System.Drawing.ColorTranslator.ToOle(CDlColor.Color)
		Else
			
		End If
	End Sub
	
	''' <summary>
	''' Same pattern as the other color buttons, for GridJikuColor.
	''' </summary>
	Private Sub CmdGridJikuColor_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdGridJikuColor.Click
		CDlColor.Color = System.Drawing.ColorTranslator.FromOle(GridJikuColor)
		If CDlColor.ShowDialog() = DialogResult.OK Then
			CmdGridJikuColor.BackColor = CDlColor.Color
			GridJikuColor = System.Drawing.ColorTranslator.ToOle(CDlColor.Color)
		Else
			
		End If
	End Sub
	
	Private Sub CmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOK.Click
		
		' Cross-field rules live in CheckInput; single-field ranges are enforced by the Validating
		' handlers when focus leaves each box.
		If Not CheckInput Then Exit Sub
		
		' Converts the chosen combo index back to an axis number; selecting None yields
		' WkAxisList(0), which is 0.
		Axis(0) = WkAxisList(_CmbAxis_0.SelectedIndex)
		' Val reads the leading numeric part of the text and returns 0 when there is none.
		Area(0) = Val(_TxtArea_0.Text)
		
		Axis(1) = WkAxisList(_CmbAxis_1.SelectedIndex)
		Area(1) = Val(_TxtArea_1.Text)
		
		Axis(2) = WkAxisList(_CmbAxis_2.SelectedIndex)
		Area(2) = Val(_TxtArea_2.Text)
		
		' Only the first combo of each direction pair is read. Index 0 means True, and CheckInput
		' has already ensured that the second combo differs.
		If _CmbDirX_0.SelectedIndex = 0 Then
			AxisDir(0) = True
		Else
			AxisDir(0) = False
		End If
		
		If _CmbDirY_0.SelectedIndex = 0 Then
			AxisDir(1) = True
		Else
			AxisDir(1) = False
		End If
		
		If _CmbDirZ_0.SelectedIndex = 0 Then
			AxisDir(2) = True
		Else
			AxisDir(2) = False
		End If
		
		' Option 0 means grid hidden and option 1 means grid shown; Load uses the same convention.
		If _OptGrid_0.Checked Then
			Grid = False
		Else
			Grid = True
		End If
		
		GridInterval = Val(TxtGrid.Text)
		
		If _OptSnap_0.Checked Then
			Snap = False
		Else
			Snap = True
		End If
		
		' Val returns a Double, which is converted to Short because Option Strict is Off; the
		' Validating handler limits the text to 10 to 1000.
		MemoryNum = Val(TxtMemoryNum.Text)
		
		Answer = True
		
		Me.Close()
		
	End Sub
	
	Private Sub GraphicAxisCtlSettingsForm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim LP As Short
		Dim CP As Short
		Dim R As Short
		Dim Flag As Boolean
		
		
		'**** AXIS ****
		R = 1
		' Each of the three combos gets None followed by the names of connected axes in ascending
		' order. The lists are identical, so WkAxisList is filled only during the slot 0 pass,
		' with R as the next free item index.
		For CP = 0 To 2
			
			If CP = 0 Then
				_CmbAxis_0.Items.Add("None")
			ElseIf CP = 1 Then 
				_CmbAxis_1.Items.Add("None")
			ElseIf CP = 2 Then 
				_CmbAxis_2.Items.Add("None")
			End If
			
			For LP = 1 To 8
				If Connect(LP) Then
					If CP = 0 Then
						_CmbAxis_0.Items.Add(AxisName(LP))
					ElseIf CP = 1 Then 
						_CmbAxis_1.Items.Add(AxisName(LP))
					ElseIf CP = 2 Then 
						_CmbAxis_2.Items.Add(AxisName(LP))
					End If
					
					If CP = 0 Then
						WkAxisList(R) = LP
						R = R + 1
					End If
					
				End If
			Next 
		Next 
		
		' Selects, for each slot, the first item whose mapped axis equals the stored Axis value. A
		' stored 0 matches None at index 0. An axis that is not connected matches nothing, because
		' unused entries are 0.
		For CP = 0 To 2
			Flag = True
			For LP = 0 To 8
				If Axis(CP) = WkAxisList(LP) Then
					If CP = 0 Then
						_CmbAxis_0.SelectedIndex = LP
					ElseIf CP = 1 Then 
						_CmbAxis_1.SelectedIndex = LP
					ElseIf CP = 2 Then 
						_CmbAxis_2.SelectedIndex = LP
					End If
					Exit For
				End If
			Next 
			' LP reaches 9 only when the loop ran to completion without Exit For, meaning no match
			' was found, so the slot falls back to None.
			If LP > 8 Then
				If CP = 0 Then
					_CmbAxis_0.SelectedIndex = 0
				ElseIf CP = 1 Then 
					_CmbAxis_1.SelectedIndex = 0
				ElseIf CP = 2 Then 
					_CmbAxis_2.SelectedIndex = 0
				End If
			End If
		Next 
		
		'**** AREA ****
		_TxtArea_0.Text = Area(0)
		' The Double is converted to text implicitly because Option Strict is Off.
		_TxtArea_1.Text = Area(1)
		_TxtArea_2.Text = Area(2)
		
		'**** AXIS DIRECTION ****
		If AxisDir(0) Then
			' Each direction uses two combos set to opposite indices. CheckInput rejects the input
			' if the user makes them equal.
			_CmbDirX_0.SelectedIndex = 0
			_CmbDirX_1.SelectedIndex = 1
		Else
			_CmbDirX_0.SelectedIndex = 1
			_CmbDirX_1.SelectedIndex = 0
		End If
		
		If AxisDir(1) Then
			_CmbDirY_0.SelectedIndex = 0
			_CmbDirY_1.SelectedIndex = 1
		Else
			_CmbDirY_0.SelectedIndex = 1
			_CmbDirY_1.SelectedIndex = 0
		End If
		
		If AxisDir(2) Then
			_CmbDirZ_0.SelectedIndex = 0
			_CmbDirZ_1.SelectedIndex = 1
		Else
			_CmbDirZ_0.SelectedIndex = 1
			_CmbDirZ_1.SelectedIndex = 0
		End If
		
		'**** GRID ****
		If Grid Then
			' Checking one option unchecks its sibling. That fires the CheckedChanged handlers
			' below, which set the enabled state of the grid and snap controls.
			_OptGrid_1.Checked = True
		Else
			_OptGrid_0.Checked = True
		End If
		
		' The Double is converted to text implicitly.
		TxtGrid.Text = GridInterval
		
		'**** SNAP ****
		If Snap Then
			_OptSnap_1.Checked = True
		Else
			_OptSnap_0.Checked = True
		End If
		
		'**** MEMORY ****
		TxtMemoryNum.Text = MemoryNum
		
		' Buttons show their color as their back color; the click handlers keep this in sync.
		CmdGridColor.BackColor = System.Drawing.ColorTranslator.FromOle(GridColor)
		CmdAreaBackColor.BackColor = System.Drawing.ColorTranslator.FromOle(AreaBackColor)
		CmdGridJikuColor.BackColor = System.Drawing.ColorTranslator.FromOle(GridJikuColor)
		
		' When Language is False, captions are replaced with resource strings; otherwise the
		' designer captions stay.
		If Not Language Then
			Frame1.Text = My.Resources.str200 'Operation Axis
			Frame2.Text = My.Resources.str601 '-Movement Area
			Frame3.Text = My.Resources.str602 '-Axis Direction
			Frame4.Text = My.Resources.str603 'Grid
			_OptGrid_0.Text = My.Resources.str604 'Non Display
			_OptGrid_1.Text = My.Resources.str605 'Display
			Label5.Text = My.Resources.str271 + ":" 'Div
			Frame5.Text = My.Resources.str606 'Snap
			_OptSnap_0.Text = My.Resources.str607 'Non Snap
			_OptSnap_1.Text = My.Resources.str608 'Snap
			Frame6.Text = My.Resources.str609 'Movement Record
			Label8.Text = My.Resources.str610 'Record Max.Value
			CmdOK.Text = My.Resources.str142 'set
			CmdCancel.Text = My.Resources.str144 'cancel
			Frame7.Text = My.Resources.str611 'Operate Area
			Label10.Text = My.Resources.str612 'Back Ground Color
			Label13.Text = My.Resources.str613 'Axis Color
			Label9.Text = My.Resources.str614 'Grid Color
			
		End If
		
		If Language = True Then Set_Fontvalue()
	End Sub
	
	''' <summary>
	''' With the grid hidden, the interval box is disabled and snap is forced off and locked, so OK
	''' then saves Snap as False.
	''' </summary>
	Private Sub _OptGrid_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _OptGrid_0.CheckedChanged
		TxtGrid.Enabled = False
		_OptSnap_0.Checked = True
		Frame5.Enabled = False
		_OptSnap_0.Enabled = False
		_OptSnap_1.Enabled = False
	End Sub
	
	''' <summary>
	''' Re-enables the interval and snap controls but leaves the current snap choice as it is.
	''' </summary>
	Private Sub _OptGrid_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _OptGrid_1.CheckedChanged
		TxtGrid.Enabled = True
		Frame5.Enabled = True
		_OptSnap_0.Enabled = True
		_OptSnap_1.Enabled = True
	End Sub
	
	''' <summary>
	''' Accepts numbers strictly between 0 and 100000000. Setting Cancel keeps focus in the box
	''' until the value is valid. The text is Japanese when Language is True and the resource
	''' caption otherwise.
	''' </summary>
	Private Sub _TxtArea_0_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles _TxtArea_0.Validating
		Dim eventArgs As System.ComponentModel.CancelEventArgs = e
		Dim Cancel As Boolean = eventArgs.Cancel
		If Not IsNumeric(_TxtArea_0.Text) Then
			If Language = True Then
				MsgBox("表示範囲:0より大きく100000000より小さい値", MsgBoxStyle.Critical, My.Application.Info.Title)
			Else
				MsgBox(My.Resources.str601 & " : Larger than 0 and smaller than 100000000", MsgBoxStyle.Critical, My.Application.Info.Title)
			End If
			Cancel = True
		ElseIf Val(_TxtArea_0.Text) <= 0 Or Val(_TxtArea_0.Text) >= 100000000 Then 
			If Language = True Then
				MsgBox("表示範囲:0より大きく100000000より小さい値", MsgBoxStyle.Critical, My.Application.Info.Title)
			Else
				MsgBox(My.Resources.str601 & " : Larger than 0 and smaller than 100000000", MsgBoxStyle.Critical, My.Application.Info.Title)
			End If
			Cancel = True
		End If
		eventArgs.Cancel = Cancel
	End Sub
	
	''' <summary>
	''' Same rule as the slot 0 range box.
	''' </summary>
	Private Sub _TxtArea_1_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles _TxtArea_1.Validating
		Dim eventArgs As System.ComponentModel.CancelEventArgs = e
		Dim Cancel As Boolean = eventArgs.Cancel
		If Not IsNumeric(_TxtArea_1.Text) Then
			If Language = True Then
				MsgBox("表示範囲:0より大きく100000000より小さい値", MsgBoxStyle.Critical, My.Application.Info.Title)
			Else
				MsgBox(My.Resources.str601 & " : Larger than 0 and smaller than 100000000", MsgBoxStyle.Critical, My.Application.Info.Title)
			End If
			Cancel = True
		ElseIf Val(_TxtArea_1.Text) <= 0 Or Val(_TxtArea_1.Text) >= 100000000 Then 
			If Language = True Then
				MsgBox("表示範囲:0より大きく100000000より小さい値", MsgBoxStyle.Critical, My.Application.Info.Title)
			Else
				MsgBox(My.Resources.str601 & " : Larger than 0 and smaller than 100000000", MsgBoxStyle.Critical, My.Application.Info.Title)
			End If
			Cancel = True
		End If
		eventArgs.Cancel = Cancel
	End Sub
	
	''' <summary>
	''' Same rule as the slot 0 range box.
	''' </summary>
	Private Sub _TxtArea_2_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles _TxtArea_2.Validating
		Dim eventArgs As System.ComponentModel.CancelEventArgs = e
		Dim Cancel As Boolean = eventArgs.Cancel
		If Not IsNumeric(_TxtArea_2.Text) Then
			If Language = True Then
				MsgBox("表示範囲:0より大きく100000000より小さい値", MsgBoxStyle.Critical, My.Application.Info.Title)
			Else
				MsgBox(My.Resources.str601 & " : Larger than 0 and smaller than 100000000", MsgBoxStyle.Critical, My.Application.Info.Title)
			End If
			Cancel = True
		ElseIf Val(_TxtArea_2.Text) <= 0 Or Val(_TxtArea_2.Text) >= 100000000 Then 
			If Language = True Then
				MsgBox("表示範囲:0より大きく100000000より小さい値", MsgBoxStyle.Critical, My.Application.Info.Title)
			Else
				MsgBox(My.Resources.str601 & " : Larger than 0 and smaller than 100000000", MsgBoxStyle.Critical, My.Application.Info.Title)
			End If
			Cancel = True
		End If
		eventArgs.Cancel = Cancel
	End Sub
	
	''' <summary>
	''' Accepts any non-negative number here; CheckInput applies a tighter range tied to the axis
	''' ranges.
	''' </summary>
	Private Sub TxtGrid_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TxtGrid.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		If Not IsNumeric(TxtGrid.Text) Then
			If Language = True Then
				MsgBox("グリッド間隔:0以上", MsgBoxStyle.Critical, My.Application.Info.Title)
			Else
				MsgBox(My.Resources.str271 & " : 0 or more", MsgBoxStyle.Critical, My.Application.Info.Title)
			End If
			Cancel = True
		ElseIf Val(TxtGrid.Text) < 0 Then 
			If Language = True Then
				MsgBox("グリッド間隔:0以上", MsgBoxStyle.Critical, My.Application.Info.Title)
			Else
				MsgBox(My.Resources.str271 & " : 0 or more", MsgBoxStyle.Critical, My.Application.Info.Title)
			End If
			Cancel = True
		End If
		eventArgs.Cancel = Cancel
	End Sub
	
	''' <summary>
	''' The inclusive range 10 to 1000 also keeps the later conversion to Short from overflowing.
	''' </summary>
	Private Sub TxtMemoryNum_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TxtMemoryNum.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		If Not IsNumeric(TxtMemoryNum.Text) Then
			If Language = True Then
				MsgBox("位置記録最大数:10～1000", MsgBoxStyle.Critical, My.Application.Info.Title)
			Else
				MsgBox(My.Resources.str610 & " 10->1000", MsgBoxStyle.Critical, My.Application.Info.Title)
			End If
			Cancel = True
		ElseIf Val(TxtMemoryNum.Text) < 10 Or Val(TxtMemoryNum.Text) > 1000 Then 
			If Language = True Then
				MsgBox("位置記録最大数:10～1000", MsgBoxStyle.Critical, My.Application.Info.Title)
			Else
				MsgBox(My.Resources.str610 & " 10->1000", MsgBoxStyle.Critical, My.Application.Info.Title)
			End If
			Cancel = True
		End If
		eventArgs.Cancel = Cancel
	End Sub
	
	''' <summary>
	''' Returns False and shows a message at the first rule broken, and returns True when all rules
	''' pass. The rules are checked in this order: distinct axes, then consistent direction pairs,
	''' then the grid interval range.
	''' </summary>
	Private Function CheckInput() As Boolean
		Dim Wmax As Double
		Dim Wb As Double
		
		CheckInput = True
		
		'**** AXIS ****
		If _CmbAxis_0.SelectedIndex <> 0 Then
			
			' Duplicates are compared by combo index, which is valid because all three combos
			' share the same item order. None (index 0) may repeat freely.
			If _CmbAxis_0.SelectedIndex = _CmbAxis_1.SelectedIndex Then
				If Language = True Then
					MsgBox("操作軸指定エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
				Else
					MsgBox("Axis error.", MsgBoxStyle.Critical, My.Application.Info.Title)
				End If
				CheckInput = False
				Exit Function
			End If
			
			If _CmbAxis_0.SelectedIndex = _CmbAxis_2.SelectedIndex Then
				If Language = True Then
					MsgBox("操作軸指定エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
				Else
					MsgBox("Axis error.", MsgBoxStyle.Critical, My.Application.Info.Title)
				End If
				CheckInput = False
				Exit Function
			End If
		End If
		
		' Completes the pairwise check, covering slots 1 and 2.
		If _CmbAxis_1.SelectedIndex <> 0 Then
			
			If _CmbAxis_1.SelectedIndex = _CmbAxis_2.SelectedIndex Then
				If Language = True Then
					MsgBox("操作軸指定エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
				Else
					MsgBox("Axis error.", MsgBoxStyle.Critical, My.Application.Info.Title)
				End If
				CheckInput = False
				Exit Function
			End If
		End If
		
		
		'**** AXIS DIRECTION ****
		If _CmbDirX_0.SelectedIndex = _CmbDirX_1.SelectedIndex Then
			If Language = True Then
				MsgBox("X軸方向指定エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
			Else
				MsgBox("X-Axis direction error.", MsgBoxStyle.Critical, My.Application.Info.Title)
			End If
			CheckInput = False
		ElseIf _CmbDirY_0.SelectedIndex = _CmbDirY_1.SelectedIndex Then 
			If Language = True Then
				MsgBox("Y軸方向指定エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
			Else
				MsgBox("Y-Axis direction error.", MsgBoxStyle.Critical, My.Application.Info.Title)
			End If
			CheckInput = False
		ElseIf _CmbDirZ_0.SelectedIndex = _CmbDirZ_1.SelectedIndex Then 
			If Language = True Then
				MsgBox("Z軸方向指定エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
			Else
				MsgBox("Z-Axis direction error.", MsgBoxStyle.Critical, My.Application.Info.Title)
			End If
			CheckInput = False
		Else
			'**** GRID ****
			Wmax = Val(_TxtArea_0.Text)
			If Val(_TxtArea_1.Text) < Wmax Then Wmax = Val(_TxtArea_1.Text)
			If Val(_TxtArea_2.Text) < Wmax Then Wmax = Val(_TxtArea_2.Text)
			
			Wb = Wmax / 10
			
			If Val(TxtGrid.Text) < Wb Then
				If Language = True Then
					MsgBox("グリッド間隔エラー" & " (" & Wb & "～" & Wmax & ")", MsgBoxStyle.Critical, My.Application.Info.Title)
				Else
					MsgBox("Grid Interval error." & " (" & Wb & "->" & Wmax & ")", MsgBoxStyle.Critical, My.Application.Info.Title)
				End If
				CheckInput = False
			ElseIf Val(TxtGrid.Text) > Wmax Then 
				If Language = True Then
					MsgBox("グリッド間隔エラー" & " (" & Wb & "～" & Wmax & ")", MsgBoxStyle.Critical, My.Application.Info.Title)
				Else
					MsgBox("Grid Interval error." & " (" & Wb & "->" & Wmax & ")", MsgBoxStyle.Critical, My.Application.Info.Title)
				End If
				CheckInput = False
			End If
		End If
	End Function
End Class

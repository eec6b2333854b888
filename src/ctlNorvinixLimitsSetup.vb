' A user control that holds clockwise and counter-clockwise angle limits, in degrees, for a front
' and a rear sector, each direction with its own validation range. Properties expose limits and
' ranges by sector, and the limit setters also refresh the matching labels. Each of the four
' buttons starts from the stored limit, passes it to DoButton, and checks the result with
' checkWithinLimits only when KeyisOK is True. An accepted value is stored, shown with one decimal
' and a degree sign, and DateChangedEvent is raised; a rejected one leaves the limit unchanged and
' shows the allowed range.
Option Explicit On

Public Class ctlNorvinixLimitsSetup

#Region " Structure & Properties"
	Public Enum Sector
		Front
		Rear
	End Enum
	''' <summary>
	''' Pair of angles in degrees for one sector, one per rotation direction.
	''' </summary>
	Public Structure DirectionLimits
		Dim CCW As Double
		Dim CW As Double
	End Structure
	''' <summary>
	''' Lower and upper bounds passed to checkWithinLimits for one direction.
	''' </summary>
	Public Structure ValidationPairs
		Dim Lower As Double
		Dim Upper As Double
	End Structure
	Public Structure ValidationSectors
		Dim CCW As ValidationPairs
		Dim CW As ValidationPairs
	End Structure
	''' <summary>
	''' Index 0 is the front sector and index 1 the rear in both arrays; every property and button
	''' handler uses this fixed mapping.
	''' </summary>
	Private Limits(1) As DirectionLimits
	Private ValidationRanges(1) As ValidationSectors
	''' <summary>
	''' Handles HandleCreated rather than Load, so these defaults are written when the window handle
	''' is created and replace any values assigned through the properties before then. Labels are
	''' not refreshed here.
	''' </summary>
	Private Sub ctlNorvinixLimitsSetup_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.HandleCreated
		ValidationRanges(0).CCW.Lower = 315.0
		ValidationRanges(0).CCW.Upper = 0.0
		ValidationRanges(0).CW.Lower = 0.0
		ValidationRanges(0).CW.Upper = 45.0
		ValidationRanges(1).CCW.Lower = 135.0
		ValidationRanges(1).CCW.Upper = 180.0
		ValidationRanges(1).CW.Lower = 180.0
		ValidationRanges(1).CW.Upper = 225.0
		Limits(0).CCW = 355
		Limits(0).CW = 5
		Limits(1).CCW = 175
		Limits(1).CW = 185
	End Sub
	''' <summary>
	''' The structure is a value type, so the getter returns a copy; changing a field of it leaves
	''' the stored range alone, and a whole structure must be assigned instead.
	''' </summary>
	Public Property FrontValidationRanges() As ValidationSectors
		Get
			Return ValidationRanges(0)
		End Get
		Set(ByVal value As ValidationSectors)
			ValidationRanges(0) = value
		End Set
	End Property
	Public Property RearValidationRanges() As ValidationSectors
		Get
			Return ValidationRanges(1)
		End Get
		Set(ByVal value As ValidationSectors)
			ValidationRanges(1) = value
		End Set
	End Property
	''' <summary>
	''' The setter also updates both labels, so assigning here changes a limit visibly from outside;
	''' for example, a CCW of 350 shows as "350.0°".
	''' </summary>
	Public Property FrontLimits() As DirectionLimits
		Get
			Return Limits(0)
		End Get
		Set(ByVal value As DirectionLimits)
			Limits(0) = value
			lblFrontCCW.Text = Format(Limits(0).CCW, "0.0") & "°"
			lblFrontCW.Text = Format(Limits(0).CW, "0.0") & "°"
		End Set
	End Property
	Public Property RearLimits() As DirectionLimits
		Get
			Return Limits(1)
		End Get
		Set(ByVal value As DirectionLimits)
			Limits(1) = value
			lblRearCCW.Text = Format(Limits(1).CCW, "0.0") & "°"
			lblRearCW.Text = Format(Limits(1).CW, "0.0") & "°"
		End Set
	End Property
    ''' <summary>
    ''' Raised only after a button accepts a new limit, not by the property setters.
    ''' </summary>
    Public Event DateChangedEvent As EventHandler

#End Region
    Private Sub btFrontCCW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFrontCCW.Click
        ' NewValue starts at the stored limit and Temp holds the label text. Both go to DoButton
        ' with a title and unit, and whatever NewValue holds afterwards is what gets checked.
        Dim NewValue As Double = Limits(0).CCW
		Dim Temp As String = lblFrontCCW.Text
		DoButton(NewValue, "Front Counter-Clockwise Limit", Temp, "°")
		' Nothing changes unless KeyisOK is True after DoButton returns.
		If KeyisOK = True Then
			Dim WasChecked As Boolean = checkWithinLimits(NewValue, ValidationRanges(0).CCW.Lower, ValidationRanges(0).CCW.Upper)
			If WasChecked = True Then
				Limits(0).CCW = NewValue
				lblFrontCCW.Text = Format(Limits(0).CCW, "0.0") & "°"
				RaiseEvent DateChangedEvent(Me, New EventArgs)
			Else
				' The entered value is discarded; with the defaults the message reads "315.0° To
				' 0.0°" for this direction.
				frmMsg.Show("Limit Ranges are: " & Format(ValidationRanges(0).CCW.Lower, "0.0") & "° To " & Format(ValidationRanges(0).CCW.Upper, "0.0") & "°" & Chr(13) & Chr(10) & "Please Try again", MsgBoxStyle.OkOnly, 10000, "Ok", "Cancel")
			End If
		End If
	End Sub

	''' <summary>
	''' Same flow as the front CCW handler, using ValidationRanges(0).CW, which defaults to 0 to 45,
	''' and updating lblFrontCW.
	''' </summary>
	Private Sub btFrontCW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFrontCW.Click
		Dim NewValue As Double = Limits(0).CW
		Dim Temp As String = lblFrontCW.Text
		DoButton(NewValue, "Front Clockwise Limit", Temp, "°")
		If KeyisOK = True Then
			Dim WasChecked As Boolean = checkWithinLimits(NewValue, ValidationRanges(0).CW.Lower, ValidationRanges(0).CW.Upper)
			If WasChecked = True Then
				Limits(0).CW = NewValue
				lblFrontCW.Text = Format(Limits(0).CW, "0.0") & "°"
				RaiseEvent DateChangedEvent(Me, New EventArgs)
			Else
                frmMsg.Show("Limit Ranges are: " & Format(ValidationRanges(0).CW.Lower, "0.0") & "° To " & Format(ValidationRanges(0).CW.Upper, "0.0") & "°" & Chr(13) & Chr(10) & "Please Try again", MsgBoxStyle.OkOnly, 10000, "Ok", "Cancel")
			End If
		End If
	End Sub

	''' <summary>
	''' Rear counterpart using index 1; with the default ranges an entry is checked against 135 to
	''' 180.
	''' </summary>
	Private Sub btRearCCW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btRearCCW.Click
		Dim NewValue As Double = Limits(1).CCW
		Dim Temp As String = lblRearCCW.Text
		DoButton(NewValue, "Rear Counter-Clockwise Limit", Temp, "°")
		If KeyisOK = True Then
			Dim WasChecked As Boolean = checkWithinLimits(NewValue, ValidationRanges(1).CCW.Lower, ValidationRanges(1).CCW.Upper)
			If WasChecked = True Then
				Limits(1).CCW = NewValue
				lblRearCCW.Text = Format(Limits(1).CCW, "0.0") & "°"
				RaiseEvent DateChangedEvent(Me, New EventArgs)
			Else
                frmMsg.Show("Limit Ranges are: " & Format(ValidationRanges(1).CCW.Lower, "0.0") & "° To " & Format(ValidationRanges(1).CCW.Upper, "0.0") & "°" & Chr(13) & Chr(10) & "Please Try again", MsgBoxStyle.OkOnly, 10000, "Ok", "Cancel")
			End If
		End If
	End Sub

	''' <summary>
	''' Rear clockwise, index 1, checked against ValidationRanges(1).CW, which defaults to 180 to
	''' 225.
	''' </summary>
	Private Sub btRearCW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btRearCW.Click
		Dim NewValue As Double = Limits(1).CW
		Dim Temp As String = lblRearCW.Text
		DoButton(NewValue, "Rear Clockwise Limit", Temp, "°")
		If KeyisOK = True Then
			Dim WasChecked As Boolean = checkWithinLimits(NewValue, ValidationRanges(1).CW.Lower, ValidationRanges(1).CW.Upper)
			If WasChecked = True Then
				Limits(1).CW = NewValue
				lblRearCW.Text = Format(Limits(1).CW, "0.0") & "°"
				RaiseEvent DateChangedEvent(Me, New EventArgs)
			Else
                frmMsg.Show("Limit Ranges are: " & Format(ValidationRanges(1).CW.Lower, "0.0") & "° To " & Format(ValidationRanges(1).CW.Upper, "0.0") & "°" & Chr(13) & Chr(10) & "Please Try again", MsgBoxStyle.OkOnly, 10000, "Ok", "Cancel")
			End If
		End If
	End Sub
End Class

' A user control that shows the back-stability settings held in one AngleBackStability object as
' formatted labels, and lets buttons pass single values, with a prompt title, the matching label's
' text and a unit, to DoButton. Assigning the AngleBackStability property stores the object and
' fills every label from it, and all click handlers then work on that same stored object. Only the
' cant, exclusion, fore and load handlers raise UpdateEvent afterwards, and btnExit raises
' ExitEvent. ShowButtons switches between editable button panels and read-only label panels.
Imports MelviVik.Dummies
Public Class ctlAngleBackStability

    ''' <summary>
    ''' Created up front, so handlers have an object to work on even before the property is
    ''' assigned, though the labels stay unfilled until then.
    ''' </summary>
    Private clsAngleBackStability As New AngleBackStability
    Public Event ExitEvent As EventHandler
    Public Event UpdateEvent As EventHandler

    ''' <summary>
    ''' The getter hands back the stored instance itself, so edits made through the handlers are
    ''' visible to whoever assigned it.
    ''' </summary>
    Public Property AngleBackStability As AngleBackStability
        Get
            Return clsAngleBackStability
        End Get
        Set(ByVal NewValue As AngleBackStability)
            clsAngleBackStability = NewValue

            ' The "0°" pattern rounds to whole degrees, so 12.6 shows as "13°", and each cant
            ' value is written to two labels.
            lblUpACant.Text = Format(clsAngleBackStability.dwUpCant, "0°")
            LblUpCantBel.Text = Format(clsAngleBackStability.dwUpCant, "0°")
            lblDnACant.Text = Format(clsAngleBackStability.dwDownCant, "0°")
            LblDnCantAb.Text = Format(clsAngleBackStability.dwDownCant, "0°")
            lblStubMargin1.Text = Format(clsAngleBackStability.dwStubMargin1, "0°")
            lblStubMargin2.Text = Format(clsAngleBackStability.dwStubMargin2, "0°")
            lblSlewM4StubP.Text = Format(clsAngleBackStability.dwSlewMinus, "0°")
            lblSlewP4StubP.Text = Format(clsAngleBackStability.dwSlewPlus, "0°")

            ' The letters in "0kg" are copied literally, so 1500 shows as "1500kg".
            lblLoadLimit1.Text = Format(clsAngleBackStability.dwLoadLimit1, "0kg")
            lblLoadLimit2.Text = Format(clsAngleBackStability.dwLoadLimit2, "0kg")

            ' dblLimits must hold at least four elements, or indexes 0 to 3 throw here.
            lblLimit1.Text = Format(clsAngleBackStability.dblLimits(0), "0°")
            lblLimit2.Text = Format(clsAngleBackStability.dblLimits(1), "0°")
            lblLimit3.Text = Format(clsAngleBackStability.dblLimits(2), "0°")
            lblLimit4.Text = Format(clsAngleBackStability.dblLimits(3), "0°")

            ' One decimal place with a literal M, so 2.46 shows as "2.5M".
            lblexclusion.Text = Format(NewValue.dblExclusionZone, "0.0M")

            ' Str puts a leading space before non-negative numbers, so 5 shows as " 5°", unlike
            ' the Format-based labels.
            lblForeM.Text = Str(NewValue.dwForeMLimit) & "°"

        End Set
    End Property
    ''' <summary>
    ''' True shows the button panels and btnFore and hides the label panels; False does the reverse.
    ''' </summary>
    Public WriteOnly Property ShowButtons() As Boolean
        Set(ByVal Value As Boolean)
            pnlCANTbuttons.Visible = Value
            pnlCANTlabels.Visible = Not Value

            pnlLoadsbuttons.Visible = Value
            pnlLoadsLabels.Visible = Not Value

            btnFore.Visible = Value
        End Set
    End Property

    ''' <summary>
    ''' Governs the mirrored cant labels and everything tied to the second and third stub limits,
    ''' together with their buttons.
    ''' </summary>
    Public WriteOnly Property SupportsCantTowardsZeroDegrees() As Boolean
        Set(ByVal Value As Boolean)
            lblUpCantBelowLabels.Visible = Value
            lblDownCantAboveLabels.Visible = Value
            lblUpCantBelowButtons.Visible = Value
            lblDownCantAboveButtons.Visible = Value
            btnStubLim2.Visible = Value
            btnStubLim3.Visible = Value
            lblLimit2.Visible = Value
            lblLimit3.Visible = Value
        End Set
    End Property

    ''' <summary>
    ''' Each settings button calls DoButton with the field, a prompt title, the current text of its
    ''' label and a unit suffix.
    ''' </summary>
    Private Sub btnMargin1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMargin1.Click
        DoButton(clsAngleBackStability.dwStubMargin1, "Stub backwards release margin (°)", lblStubMargin1.Text, "°")
    End Sub

    Private Sub btnMargin2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMargin2.Click
        DoButton(clsAngleBackStability.dwStubMargin2, "Stub backwards release margin (°)", lblStubMargin2.Text, "°")
    End Sub

    Private Sub btnSlewMinus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSlewMinus.Click
        DoButton(clsAngleBackStability.dwSlewMinus, "Slew lower threshold (°)", lblSlewM4StubP.Text, "°")
    End Sub

    Private Sub btnSlewPlus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSlewPlus.Click
        DoButton(clsAngleBackStability.dwSlewPlus, "Slew upper threshold (°)", lblSlewP4StubP.Text, "°")
    End Sub

    Private Sub btnStubLim1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStubLim1.Click
        ' The four stub limit buttons share one title and differ only in the dblLimits index and
        ' label.
        DoButton(clsAngleBackStability.dblLimits(0), "Stub Limit Up Cant Above", lblLimit1.Text, "°")
    End Sub

    Private Sub btnStubLim2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStubLim2.Click
        DoButton(clsAngleBackStability.dblLimits(1), "Stub Limit Up Cant Above", lblLimit2.Text, "°")
    End Sub

    Private Sub btnStubLim3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStubLim3.Click
        DoButton(clsAngleBackStability.dblLimits(2), "Stub Limit Up Cant Above", lblLimit3.Text, "°")
    End Sub

    Private Sub btnStubLim4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStubLim4.Click
        DoButton(clsAngleBackStability.dblLimits(3), "Stub Limit Up Cant Above", lblLimit4.Text, "°")
    End Sub

    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Carries empty event args, so handlers of this event get no detail beyond the sender.
        RaiseEvent ExitEvent(Me, New System.EventArgs())
    End Sub

    Private Sub btnUpCantAb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpCantAb.Click
        ' The property getter returns the same object as clsAngleBackStability, so this edits the
        ' stored settings.
        DoButton(AngleBackStability.dwUpCant, "Up Cant (°)", lblUpACant.Text, "°")
        ' Keeps the second up-cant label the same as the first after DoButton returns.
        LblUpCantBel.Text = lblUpACant.Text
        RaiseEvent UpdateEvent(Me, New System.EventArgs())
    End Sub

    Private Sub btnDnCantBe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDnCantBe.Click
        DoButton(AngleBackStability.dwDownCant, "Down Cant (°)", lblDnACant.Text, "°")
        ' Keeps the second down-cant label the same as the first after DoButton returns.
        LblDnCantAb.Text = lblDnACant.Text
        RaiseEvent UpdateEvent(Me, New System.EventArgs())
    End Sub


    Private Sub btnExclusion_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExclusion.Click
        DoButton(AngleBackStability.dblExclusionZone, "Backstab Height Exclusion Zone (M)", lblexclusion.Text, "M")
        ' Rewrites the label from the field in the same "0.0M" form the property setter uses.
        lblexclusion.Text = Format(AngleBackStability.dblExclusionZone, "0.0M")

        RaiseEvent UpdateEvent(Me, New System.EventArgs())
    End Sub

    Private Sub btnFore_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFore.Click
        DoButton(AngleBackStability.dwForeMLimit, "Fore boom lower limit°", lblForeM.Text, "°")
        RaiseEvent UpdateEvent(Me, New System.EventArgs())
    End Sub

    Private Sub btnLoad1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnload1.Click
        ' Both load buttons share the same title and kg unit, differing only in field and label.
        DoButton(AngleBackStability.dwLoadLimit1, "Backstab load threshold (kg)", lblLoadLimit1.Text, "kg")
        RaiseEvent UpdateEvent(Me, New System.EventArgs())
    End Sub

    Private Sub btnLoad2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnload2.Click
        DoButton(AngleBackStability.dwLoadLimit2, "Backstab load threshold (kg)", lblLoadLimit2.Text, "kg")

        RaiseEvent UpdateEvent(Me, New System.EventArgs())
    End Sub

End Class

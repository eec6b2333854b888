Imports System.Drawing.Printing

Partial Public Class Form1


    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
    Public Sub New()
        MyBase.New()

        Dim lBritishCulture As System.Globalization.CultureInfo

        ' Cleared before InitializeComponent and only set after it returns, so work done while the
        ' designer code runs happens before initialisation counts as finished.
        Initialised = False
        errorProvider1 = New System.Windows.Forms.ErrorProvider()

        Try
            ' Culture is set before InitializeComponent so the controls are built, and numbers are
            ' parsed and shown, with en-GB rules (a '.' decimal separator) whatever the Windows
            ' regional settings are.
            lBritishCulture = System.Globalization.CultureInfo.CreateSpecificCulture(ENGLISH_BRITISH)
            System.Threading.Thread.CurrentThread.CurrentCulture = lBritishCulture
            ' The UI culture is switched as well so that resources and messages resolve for en-GB
            ' too.
            System.Threading.Thread.CurrentThread.CurrentUICulture = lBritishCulture
        Catch ex As ArgumentException
            ' CreateSpecificCulture throws ArgumentException for a culture name it does not know.
            ' The form then keeps the machine's culture and still loads, so number input follows
            ' the local separators.
            MessageBox.Show(Me, ex.Message, "Could not change Current Culture into English (en-GB)")

        End Try

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        Initialised = True

        'Add any initialization after the InitializeComponent() call

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are disposed only on an explicit Dispose. When the finaliser calls
        ' this with disposing False, those objects may already have been collected.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Always reached, whichever branch was taken, so the base form still releases its window
        ' handle.
        MyBase.Dispose(disposing)
    End Sub

#End Region

End Class

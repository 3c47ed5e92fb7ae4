''' <summary>
''' Places each SydeTra control on one form, sets a few properties as the VB6 program would, and
''' lists the events the controls raise.
''' </summary>
Public Class HostForm
    Inherits Form

    ''' <summary>
    ''' Only controls whose events are handled below are declared WithEvents, because their Handles
    ''' clauses need it. lblTitle and the log list raise nothing that is used.
    ''' </summary>
    Private WithEvents mnuSearch As New SydeTra.MenuSearchManual()
    Private lblTitle As New SydeTra.Label()
    Private WithEvents txtQuantity As New SydeTra.TextBox()
    Private WithEvents cboCountry As New SydeTra.ComboBox()
    Private WithEvents lstItems As New SydeTra.ListBox()
    Private WithEvents chkUrgent As New SydeTra.CheckBox()
    Private WithEvents optAirMail As New SydeTra.RadioButton()
    Private WithEvents optSurface As New SydeTra.RadioButton()
    Private WithEvents cmdOpen As New SydeTra.Button()
    ''' <summary>
    ''' This is qualified as the WinForms ListBox so that it is not taken for SydeTra.ListBox. It
    ''' holds the event log written by Log.
    ''' </summary>
    Private lstEvents As New System.Windows.Forms.ListBox()

    ''' <summary>
    ''' Each control is placed and added to Controls before its properties are set below.
    ''' </summary>
    Public Sub New()
        Text = "SydeTra controls in a host"
        ClientSize = New Size(560, 330)
        Place(mnuSearch, 0, 0, 560, 24)
        Place(lblTitle, 10, 34, 200, 24)
        Place(txtQuantity, 10, 64, 200, 24)
        Place(cboCountry, 10, 94, 200, 24)
        Place(lstItems, 10, 124, 200, 80)
        Place(chkUrgent, 10, 210, 200, 24)
        Place(optAirMail, 10, 236, 100, 24)
        Place(optSurface, 110, 236, 100, 24)
        Place(cmdOpen, 10, 270, 120, 30)
        Place(lstEvents, 230, 34, 320, 286)

        lblTitle.Caption = "Quantity (whole number)"
        lblTitle.FontBold = True
        ' OLE colours are stored as &H00BBGGRR, so &H800000 is blue at half intensity with no red
        ' or green.
        lblTitle.ForegroundColor = &H800000 ' navy, as an OLE colour
        txtQuantity.IntegerOnly = True
        txtQuantity.MaxLength = 5
        ' Sorted is set before the items are added, so each AddItem may insert at a position other
        ' than the end. NewIndex gives the slot of the item just added, which keeps each ItemData
        ' value with its own name: Norway 6, Germany 7, Peru 4.
        cboCountry.Sorted = True
        For Each sCountry As String In {"Norway", "Germany", "Peru"}
            cboCountry.AddItem(sCountry)
            cboCountry.ItemData(cboCountry.NewIndex) = sCountry.Length
        Next
        lstItems.AddItem("Monograph")
        lstItems.AddItem("Serial")
        chkUrgent.Caption = "Urgent"
        optAirMail.Caption = "Air mail"
        optSurface.Caption = "Surface"
        ' Setting Value on one option button is the only initial selection made; the handler below
        ' reports both buttons.
        optAirMail.Value = True
        cmdOpen.Caption = "Open file..."
        mnuSearch.Checked = True
    End Sub

    ''' <summary>
    ''' SetBounds fixes position and size in client pixels before the control joins the form.
    ''' </summary>
    Private Sub Place(ByVal voControl As Control, ByVal viLeft As Integer, ByVal viTop As Integer, ByVal viWidth As Integer, ByVal viHeight As Integer)
        voControl.SetBounds(viLeft, viTop, viWidth, viHeight)
        Controls.Add(voControl)
    End Sub

    Private Sub Log(ByVal vsText As String)
        lstEvents.Items.Add(vsText)
        ' Setting TopIndex to the last item scrolls the list so the newest entry stays visible.
        lstEvents.TopIndex = lstEvents.Items.Count - 1
    End Sub

    Private Sub txtQuantity_Change() Handles txtQuantity.Change
        Log("TextBox Change: " & txtQuantity.Text)
    End Sub

    ''' <summary>
    ''' KeyAscii is ByRef as in the VB6 event, so a handler could change or cancel the key; here it
    ''' is only logged.
    ''' </summary>
    Private Sub txtQuantity_KeyPress(ByRef KeyAscii As Short) Handles txtQuantity.KeyPress
        Log("TextBox KeyPress: " & KeyAscii)
    End Sub

    Private Sub cboCountry_Click() Handles cboCountry.Click
        ' ListIndex is -1 when nothing is selected, and ItemData would then be read with an
        ' invalid index, so the log is skipped.
        If cboCountry.ListIndex >= 0 Then
            Log("ComboBox Click: " & cboCountry.Text & ", ItemData " & cboCountry.ItemData(cboCountry.ListIndex))
        End If
    End Sub

    Private Sub lstItems_Click() Handles lstItems.Click
        Log("ListBox Click: " & lstItems.Text)
    End Sub

    Private Sub chkUrgent_Click() Handles chkUrgent.Click
        Log("CheckBox Click: Value " & chkUrgent.Value)
    End Sub

    ''' <summary>
    ''' One handler serves both option buttons and logs both values, showing that selecting one
    ''' clears the other.
    ''' </summary>
    Private Sub optAirMail_Click() Handles optAirMail.Click, optSurface.Click
        Log("RadioButton Click: air mail " & optAirMail.Value & ", surface " & optSurface.Value)
    End Sub

    Private Sub cmdOpen_Click() Handles cmdOpen.Click
        Log("Button Click")
        Dim sFile As String = New SydeTra.Dialog().OpenFileDialog("Open a file")
        ' The quotes make an empty result visible in the log.
        Log("Dialog: """ & sFile & """")
    End Sub

    Private Sub mnuSearch_Click() Handles mnuSearch.Click
        Log("Menu Click")
    End Sub

End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Naming", "CA1726")> _
Partial Class MenuSearchManual
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.mnuSearchManual = New System.Windows.Forms.MenuStrip
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileClose = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSearch = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSearchSearch = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSearchStop = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSearchClear = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSearchPrevious = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSearchReset = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSearchSep1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuSearchRetainKeywords = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSearchRemoveStopwords = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSearchDisplayResults = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSearchDisplayResultsAllHits = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSearchDisplayResultsByRequest = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSearchDisplayResultsSerials = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSearchDisplayResultsMonographs = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDisplay = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDisplayDetails = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDisplaySep1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuDisplayViewRequest = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDisplayViewHistory = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOptions = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOptionsAddDocument = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOptionsEditRequest = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOptionsRequestRouting = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOptionsSep1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuOptionsGeneralMessage = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOptionsNotifyPatron = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOptionsSep2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuOptionsManualUpdate = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOptionsFurtherSearch = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOptionsNext = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOptionsCancelRequest = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOptionsSkip = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelpAboutIxletec = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelpAboutManualSearch = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSearchManual.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuSearchManual
        '
        Me.mnuSearchManual.Dock = System.Windows.Forms.DockStyle.Fill
        Me.mnuSearchManual.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuSearch, Me.mnuDisplay, Me.mnuOptions, Me.mnuHelp})
        Me.mnuSearchManual.Location = New System.Drawing.Point(0, 0)
        Me.mnuSearchManual.Name = "mnuSearchManual"
        Me.mnuSearchManual.Size = New System.Drawing.Size(500, 23)
        Me.mnuSearchManual.TabIndex = 2
        Me.mnuSearchManual.Text = "MenuStrip1"
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileClose})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(37, 19)
        Me.mnuFile.Text = "File"
        '
        'mnuFileClose
        '
        Me.mnuFileClose.Name = "mnuFileClose"
        Me.mnuFileClose.Size = New System.Drawing.Size(103, 22)
        Me.mnuFileClose.Text = "C&lose"
        '
        'mnuSearch
        '
        Me.mnuSearch.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSearchSearch, Me.mnuSearchStop, Me.mnuSearchClear, Me.mnuSearchPrevious, Me.mnuSearchReset, Me.mnuSearchSep1, Me.mnuSearchRetainKeywords, Me.mnuSearchRemoveStopwords, Me.mnuSearchDisplayResults})
        Me.mnuSearch.Name = "mnuSearch"
        Me.mnuSearch.Size = New System.Drawing.Size(54, 19)
        Me.mnuSearch.Text = "Search"
        '
        'mnuSearchSearch
        '
        Me.mnuSearchSearch.Name = "mnuSearchSearch"
        Me.mnuSearchSearch.Size = New System.Drawing.Size(176, 22)
        Me.mnuSearchSearch.Text = "&Search"
        '
        'mnuSearchStop
        '
        Me.mnuSearchStop.Name = "mnuSearchStop"
        Me.mnuSearchStop.Size = New System.Drawing.Size(176, 22)
        Me.mnuSearchStop.Text = "S&top Search"
        '
        'mnuSearchClear
        '
        Me.mnuSearchClear.Name = "mnuSearchClear"
        Me.mnuSearchClear.Size = New System.Drawing.Size(176, 22)
        Me.mnuSearchClear.Text = "Cl&ear"
        '
        'mnuSearchPrevious
        '
        Me.mnuSearchPrevious.Name = "mnuSearchPrevious"
        Me.mnuSearchPrevious.Size = New System.Drawing.Size(176, 22)
        Me.mnuSearchPrevious.Text = "&Previous"
        '
        'mnuSearchReset
        '
        Me.mnuSearchReset.Name = "mnuSearchReset"
        Me.mnuSearchReset.Size = New System.Drawing.Size(176, 22)
        Me.mnuSearchReset.Text = "&Reset"
        '
        'mnuSearchSep1
        '
        Me.mnuSearchSep1.Name = "mnuSearchSep1"
        Me.mnuSearchSep1.Size = New System.Drawing.Size(173, 6)
        '
        'mnuSearchRetainKeywords
        '
        Me.mnuSearchRetainKeywords.Name = "mnuSearchRetainKeywords"
        Me.mnuSearchRetainKeywords.Size = New System.Drawing.Size(176, 22)
        Me.mnuSearchRetainKeywords.Text = "Retain Keywords"
        '
        'mnuSearchRemoveStopwords
        '
        Me.mnuSearchRemoveStopwords.Name = "mnuSearchRemoveStopwords"
        Me.mnuSearchRemoveStopwords.Size = New System.Drawing.Size(176, 22)
        Me.mnuSearchRemoveStopwords.Text = "Remove Stopwords"
        '
        'mnuSearchDisplayResults
        '
        Me.mnuSearchDisplayResults.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSearchDisplayResultsAllHits, Me.mnuSearchDisplayResultsByRequest, Me.mnuSearchDisplayResultsSerials, Me.mnuSearchDisplayResultsMonographs})
        Me.mnuSearchDisplayResults.Name = "mnuSearchDisplayResults"
        Me.mnuSearchDisplayResults.Size = New System.Drawing.Size(176, 22)
        Me.mnuSearchDisplayResults.Text = "Display Results"
        '
        'mnuSearchDisplayResultsAllHits
        '
        Me.mnuSearchDisplayResultsAllHits.Name = "mnuSearchDisplayResultsAllHits"
        Me.mnuSearchDisplayResultsAllHits.Size = New System.Drawing.Size(170, 22)
        Me.mnuSearchDisplayResultsAllHits.Text = "All Hits"
        '
        'mnuSearchDisplayResultsByRequest
        '
        Me.mnuSearchDisplayResultsByRequest.Name = "mnuSearchDisplayResultsByRequest"
        Me.mnuSearchDisplayResultsByRequest.Size = New System.Drawing.Size(170, 22)
        Me.mnuSearchDisplayResultsByRequest.Text = "By Request"
        '
        'mnuSearchDisplayResultsSerials
        '
        Me.mnuSearchDisplayResultsSerials.Name = "mnuSearchDisplayResultsSerials"
        Me.mnuSearchDisplayResultsSerials.Size = New System.Drawing.Size(170, 22)
        Me.mnuSearchDisplayResultsSerials.Text = "Serials Only"
        '
        'mnuSearchDisplayResultsMonographs
        '
        Me.mnuSearchDisplayResultsMonographs.Name = "mnuSearchDisplayResultsMonographs"
        Me.mnuSearchDisplayResultsMonographs.Size = New System.Drawing.Size(170, 22)
        Me.mnuSearchDisplayResultsMonographs.Text = "Monographs Only"
        '
        'mnuDisplay
        '
        Me.mnuDisplay.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDisplayDetails, Me.mnuDisplaySep1, Me.mnuDisplayViewRequest, Me.mnuDisplayViewHistory})
        Me.mnuDisplay.Name = "mnuDisplay"
        Me.mnuDisplay.Size = New System.Drawing.Size(57, 19)
        Me.mnuDisplay.Text = "Display"
        '
        'mnuDisplayDetails
        '
        Me.mnuDisplayDetails.Name = "mnuDisplayDetails"
        Me.mnuDisplayDetails.Size = New System.Drawing.Size(144, 22)
        Me.mnuDisplayDetails.Text = "&Details"
        '
        'mnuDisplaySep1
        '
        Me.mnuDisplaySep1.Name = "mnuDisplaySep1"
        Me.mnuDisplaySep1.Size = New System.Drawing.Size(141, 6)
        '
        'mnuDisplayViewRequest
        '
        Me.mnuDisplayViewRequest.Name = "mnuDisplayViewRequest"
        Me.mnuDisplayViewRequest.Size = New System.Drawing.Size(144, 22)
        Me.mnuDisplayViewRequest.Text = "&View Request"
        '
        'mnuDisplayViewHistory
        '
        Me.mnuDisplayViewHistory.Name = "mnuDisplayViewHistory"
        Me.mnuDisplayViewHistory.Size = New System.Drawing.Size(144, 22)
        Me.mnuDisplayViewHistory.Text = "View &History"
        '
        'mnuOptions
        '
        Me.mnuOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOptionsAddDocument, Me.mnuOptionsEditRequest, Me.mnuOptionsRequestRouting, Me.mnuOptionsSep1, Me.mnuOptionsGeneralMessage, Me.mnuOptionsNotifyPatron, Me.mnuOptionsSep2, Me.mnuOptionsManualUpdate, Me.mnuOptionsFurtherSearch, Me.mnuOptionsNext, Me.mnuOptionsCancelRequest, Me.mnuOptionsSkip})
        Me.mnuOptions.Name = "mnuOptions"
        Me.mnuOptions.Size = New System.Drawing.Size(61, 19)
        Me.mnuOptions.Text = "Options"
        '
        'mnuOptionsAddDocument
        '
        Me.mnuOptionsAddDocument.Name = "mnuOptionsAddDocument"
        Me.mnuOptionsAddDocument.Size = New System.Drawing.Size(163, 22)
        Me.mnuOptionsAddDocument.Text = "&Add Document"
        '
        'mnuOptionsEditRequest
        '
        Me.mnuOptionsEditRequest.Name = "mnuOptionsEditRequest"
        Me.mnuOptionsEditRequest.Size = New System.Drawing.Size(163, 22)
        Me.mnuOptionsEditRequest.Text = "&Edit Request"
        '
        'mnuOptionsRequestRouting
        '
        Me.mnuOptionsRequestRouting.Name = "mnuOptionsRequestRouting"
        Me.mnuOptionsRequestRouting.Size = New System.Drawing.Size(163, 22)
        Me.mnuOptionsRequestRouting.Text = "Request Ro&uting"
        '
        'mnuOptionsSep1
        '
        Me.mnuOptionsSep1.Name = "mnuOptionsSep1"
        Me.mnuOptionsSep1.Size = New System.Drawing.Size(160, 6)
        '
        'mnuOptionsGeneralMessage
        '
        Me.mnuOptionsGeneralMessage.Name = "mnuOptionsGeneralMessage"
        Me.mnuOptionsGeneralMessage.Size = New System.Drawing.Size(163, 22)
        Me.mnuOptionsGeneralMessage.Text = "&General Message"
        '
        'mnuOptionsNotifyPatron
        '
        Me.mnuOptionsNotifyPatron.Name = "mnuOptionsNotifyPatron"
        Me.mnuOptionsNotifyPatron.Size = New System.Drawing.Size(163, 22)
        Me.mnuOptionsNotifyPatron.Text = "Notify &Patron"
        '
        'mnuOptionsSep2
        '
        Me.mnuOptionsSep2.Name = "mnuOptionsSep2"
        Me.mnuOptionsSep2.Size = New System.Drawing.Size(160, 6)
        '
        'mnuOptionsManualUpdate
        '
        Me.mnuOptionsManualUpdate.Name = "mnuOptionsManualUpdate"
        Me.mnuOptionsManualUpdate.Size = New System.Drawing.Size(163, 22)
        Me.mnuOptionsManualUpdate.Text = "&Manual Update"
        '
        'mnuOptionsFurtherSearch
        '
        Me.mnuOptionsFurtherSearch.Name = "mnuOptionsFurtherSearch"
        Me.mnuOptionsFurtherSearch.Size = New System.Drawing.Size(163, 22)
        Me.mnuOptionsFurtherSearch.Text = "&Further Search"
        '
        'mnuOptionsNext
        '
        Me.mnuOptionsNext.Name = "mnuOptionsNext"
        Me.mnuOptionsNext.Size = New System.Drawing.Size(163, 22)
        Me.mnuOptionsNext.Text = "&Next"
        '
        'mnuOptionsCancelRequest
        '
        Me.mnuOptionsCancelRequest.Name = "mnuOptionsCancelRequest"
        Me.mnuOptionsCancelRequest.Size = New System.Drawing.Size(163, 22)
        Me.mnuOptionsCancelRequest.Text = "&Cancel Request"
        '
        'mnuOptionsSkip
        '
        Me.mnuOptionsSkip.Name = "mnuOptionsSkip"
        Me.mnuOptionsSkip.Size = New System.Drawing.Size(163, 22)
        Me.mnuOptionsSkip.Text = "S&kip"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpAboutIxletec, Me.mnuHelpAboutManualSearch})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(44, 19)
        Me.mnuHelp.Text = "Help"
        '
        'mnuHelpAboutIxletec
        '
        Me.mnuHelpAboutIxletec.Name = "mnuHelpAboutIxletec"
        Me.mnuHelpAboutIxletec.Size = New System.Drawing.Size(188, 22)
        Me.mnuHelpAboutIxletec.Text = "&About Ixletec"
        '
        'mnuHelpAboutManualSearch
        '
        Me.mnuHelpAboutManualSearch.Name = "mnuHelpAboutManualSearch"
        Me.mnuHelpAboutManualSearch.Size = New System.Drawing.Size(188, 22)
        Me.mnuHelpAboutManualSearch.Text = "About Manual &Search"
        '
        'MenuSearchManual
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.mnuSearchManual)
        Me.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!)
        Me.Name = "MenuSearchManual"
        Me.Size = New System.Drawing.Size(500, 23)
        Me.mnuSearchManual.ResumeLayout(False)
        Me.mnuSearchManual.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mnuSearchManual As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSearch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSearchSearch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSearchStop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSearchClear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSearchPrevious As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSearchReset As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSearchSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSearchRetainKeywords As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSearchRemoveStopwords As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSearchDisplayResults As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSearchDisplayResultsAllHits As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSearchDisplayResultsByRequest As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSearchDisplayResultsSerials As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSearchDisplayResultsMonographs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDisplay As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDisplayDetails As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDisplaySep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuDisplayViewRequest As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDisplayViewHistory As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptionsAddDocument As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptionsEditRequest As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptionsRequestRouting As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptionsSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuOptionsGeneralMessage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptionsNotifyPatron As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptionsSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuOptionsManualUpdate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptionsFurtherSearch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptionsNext As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptionsCancelRequest As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptionsSkip As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpAboutIxletec As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpAboutManualSearch As System.Windows.Forms.ToolStripMenuItem

End Class

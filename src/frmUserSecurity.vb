' Shows the current user's security buffers for several programs in a two-column grid, with the
' single-fund and cross-fund codes in text boxes. On load the form builds its status strip, icons
' and caption, restores its saved size, defines the grid columns and applies the saved column
' layout, then fills the rows from UserSecurityManager. Closing saves the form and grid layout
' under the same keys used when loading. Menu items and toolbar buttons share handlers for
' printing the form, outputting the grid and closing.
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures

Public Class frmUserSecurity

    ''' <summary>
    ''' Each form creates its own manager in setUpStatusStrips, so this is Nothing until Load has
    ''' run.
    ''' </summary>
    Private ssManager As TELTANORStatusStripManager
    Private tspStatus As ToolStripProgressBar

    Private Sub frmUserSecurity_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Stores the form and grid layout so that LoadSettings and FormatMainGrid can restore it
        ' the next time the form opens.
        SaveSettings()
    End Sub

    ''' <summary>
    ''' FormatMainGrid must run before LoadData, because LoadData writes to the two columns by index
    ''' and those columns exist only after formatting.
    ''' </summary>
    Private Sub frmUserSecurity_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        'Setup Status Strip
        Call setUpStatusStrips()

        'Setup Icons
        Call SetupIcons()

        'Load Form Caption
        Call setupFormCaption()

        'Load Form Settings
        Call LoadSettings()

        'Format Grid
        Call FormatMainGrid()

        ' Load Data
        Call LoadData()

        ' Enable Disable Fields
        Call EnableDisableFields()

        'Set File Location (to save output to given file location when requested)
        grdMain.FileSaveLocation = TELTANORGlobal.TELTANORPathDataQCCUser & "\temp\"
    End Sub

    ''' <summary>
    ''' The menu item and the toolbar button both come here; output files go to the FileSaveLocation
    ''' set at the end of Load.
    ''' </summary>
    Private Sub mnuPrintGrid_Click(sender As System.Object, e As System.EventArgs) Handles mnuPrintGrid.Click, tsbPrintGrid.Click
        grdMain.OutputGrid()
    End Sub

    '-----------------------------------------------------------------
    'MENU AND TOOLBAR SECTION
    '-----------------------------------------------------------------
    Private Sub mnuPrint_Click(sender As System.Object, e As System.EventArgs) Handles mnuPrint.Click, tsbPrintForm.Click
        TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

    Private Sub mnuClose_Click(sender As System.Object, e As System.EventArgs) Handles mnuClose.Click, tsbClose.Click
        Me.Close()
    End Sub
    '----------------------------------------------------------------
    'END MENU/TOOL BAR SECTION
    '----------------------------------------------------------------

    Private Sub ClearGrids()
        ' Any failure while clearing is swallowed, so the grid simply keeps its rows.
        Try
            grdMain.Rows.Clear()
        Catch ex As Exception
            'Do Nothing
        End Try
    End Sub

    Private Sub FormatMainGrid()
        With grdMain
            .Editable = True
            .ReadOnly = False
            ' A fixed-width font makes each buffer character line up under one digit of the Data
            ' column's ruler header.
            .GridFont = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            .HeaderFont = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            .RowHeadersWidth = 25
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
            .AllowUserToOrderColumns = True

            .Columns.Add("Usersec", "Usersec")
            .Columns("Usersec").HeaderText = "User Sec"
            .Columns("Usersec").Width = 90
            .Columns("Usersec").ReadOnly = True
            .Columns("Usersec").Visible = True
            .Columns("Usersec").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Usersec").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

            .Columns.Add("Data", "Data")
            ' The header is a 60-character ruler of repeated 1-to-0 groups. For example, the 15th
            ' buffer character sits under the "5" of the second group.
            .Columns("Data").HeaderText = "123456789012345678901234567890123456789012345678901234567890"
            .Columns("Data").Width = 430
            .Columns("Data").ReadOnly = True
            .Columns("Data").Visible = True
            .Columns("Data").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Data").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
        End With

        ' Runs after both columns are added, using the key that SaveSettings writes, so saved
        ' widths and order replace the defaults above.
        Call SaveCustomSettings.LoadGridSettings(grdMain, True, True, False, "frmUserSecurityGrid")
    End Sub

    Private Sub LoadData()
        'Populate Cross and Single Fund
        txtSingleFund.Text = UserSecurityManager.USERSEC_PG02xx.SingleFundCode
        txtCrossFund.Text = UserSecurityManager.USERSEC_PG02xx.CrossFundCode

        With grdMain
            ' Clearing first means each call rebuilds exactly seven rows, and the indexes 0 to 6
            ' follow AddRow order.
            .ClearGrid()

            'PGUPDT
            .AddRow()
            ' SetCellValue takes the column before the row, so (0, 0) is the Usersec cell of the
            ' first row and (1, 0) is its Data cell.
            .SetCellValue(0, 0, UserSecurityManager.USERSEC_PGUPDT.UsersecID)
            ' Spaces become "^" so that blank positions stay visible and can be counted against
            ' the ruler. For example, "AB  C" displays as "AB^^C".
            .SetCellValue(1, 0, UserSecurityManager.USERSEC_PGUPDT.Buffer.Replace(" ", "^"))

            .AddRow()
            ' Rows 1 and 2 hold the single-fund and cross-fund entries, matching the two codes
            ' shown in the text boxes above.
            .SetCellValue(0, 1, UserSecurityManager.USERSEC_PG02xx.SingleFundUsersecID)
            .SetCellValue(1, 1, UserSecurityManager.USERSEC_PG02xx.SingleFundBuffer.Replace(" ", "^"))

            .AddRow()
            .SetCellValue(0, 2, UserSecurityManager.USERSEC_PG02xx.CrossFundUsersecID)
            .SetCellValue(1, 2, UserSecurityManager.USERSEC_PG02xx.CrossFundBuffer.Replace(" ", "^"))

            '-----------------------------------------------------------------
            'OLD Programs
            '-----------------------------------------------------------------
            .AddRow()
            .SetCellValue(0, 3, UserSecurityManager.USERSEC_ATUPDT.UsersecID)
            .SetCellValue(1, 3, UserSecurityManager.USERSEC_ATUPDT.Buffer.Replace(" ", "^"))

            .AddRow()
            .SetCellValue(0, 4, UserSecurityManager.USERSEC_TPRQST.UsersecID)
            .SetCellValue(1, 4, UserSecurityManager.USERSEC_TPRQST.Buffer.Replace(" ", "^"))

            .AddRow()
            .SetCellValue(0, 5, UserSecurityManager.USERSEC_GLNOTExx.SingleFundUsersecID)
            .SetCellValue(1, 5, UserSecurityManager.USERSEC_GLNOTExx.SingleFundBuffer.Replace(" ", "^"))

            .AddRow()
            .SetCellValue(0, 6, UserSecurityManager.USERSEC_GLNOTExx.CrossFundUsersecID)
            .SetCellValue(1, 6, UserSecurityManager.USERSEC_GLNOTExx.CrossFundBuffer.Replace(" ", "^"))
        End With
    End Sub

    Private Sub EnableDisableFields()

    End Sub

    Private Sub setUpStatusStrips()
        ' The manager gets its own progress bar per form, because a shared one would reset
        ' whenever any form loads or unloads.
        ssManager = New TELTANORStatusStripManager(Me)

        'Setup Status Strip (pass "ssManager" to give each form its own instance of the status strip's progress bar - cannot use one because the values
        'automatically reset each form load/unload
        Call ssManager.SetUpStatusStrips(True, True, True, True, True, True, True, True, True, TELTANOREnumerations.TELTANORStatusStripMode.PROGRESSBAR, TELTANOREnumerations.DATA_FORM_MODE.MODE_NONE)

        ' Keeps a reference to the progress bar panel, and the data access mode panel is then
        ' hidden.
        tspStatus = ssManager.ProgressbarPanel
        ssManager.DataAccessModePanel.Visible = False
    End Sub

    Private Sub SetupIcons()
        mnuPrint.ToolTipText = "Print this Form"
        mnuPrint.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        tsbPrintForm.ToolTipText = "Print this Form [F11]"
        tsbPrintForm.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap

        mnuClose.ToolTipText = "Close this Form"
        mnuClose.Image = TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap
        tsbClose.ToolTipText = "Close [F12]"
        tsbClose.Image = TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap

        mnuPrintGrid.ToolTipText = "Grid Output"
        mnuPrintGrid.Image = TELTANORGlobal.GetTELTANORIcon("icoGRIDOUTPUT24").ToBitmap
        tsbPrintGrid.ToolTipText = "Grid Output [Shift + F11]"
        tsbPrintGrid.Image = TELTANORGlobal.GetTELTANORIcon("icoGRIDOUTPUT24").ToBitmap

        Icon = TELTANORGlobal.GetTELTANORIcon("icoPAYROLL24")
    End Sub

    Private Sub setupFormCaption()
        ' The caption is set only when a non-blank district is current; otherwise the form keeps
        ' its designer caption.
        If Not MainForm.CurrentDistrict.Trim = "" Then
            Try
                Dim strTitle As String = DistrictRecord.DisplayDistrict(MainForm.CurrentDistrict, MainForm.CurrentYear)

                Call CoreRoutines.SetupFormCaption(Me, "User Security", strTitle)
            Catch ex As Exception
                ' If building the district title throws, the caption falls back to the user number
                ' followed by "NO NAME".
                Call CoreRoutines.SetupFormCaption(Me, "User Security", TELTANORClass.UserDiNo & " - NO NAME")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The empty form key and the grid key must match those used in LoadSettings and
    ''' FormatMainGrid, or saved layouts will not be found.
    ''' </summary>
    Private Sub SaveSettings()
        ' Save Form
        Call SaveCustomSettings.SaveFormSettings(Me, "")

        ' Save Grids
        Call SaveCustomSettings.SaveGridSettings(grdMain, True, True, True, "frmUserSecurityGrid")
    End Sub

    ''' <summary>
    ''' Passes 587 and 489 along with the same empty key that SaveSettings uses.
    ''' </summary>
    Private Sub LoadSettings()
        ' Load Form
        Call SaveCustomSettings.LoadFormSettings(Me, 587, 489, "")
    End Sub
End Class

' Runs the census-database step as an MDI child form. On load it reads every job group and its
' saved census areas into the in-memory table dt, one string row per area, and builds one
' collapsible tab segment per job group inside pnlMain. Area panels are built on demand from dt
' when a segment's show or add button is pressed. The Leave handlers of their textboxes recompute
' totals, minority values and weight sums, then copy the edited texts back into the dt row whose
' rowNumber equals the panel's Text. Saving walks dt on a worker thread while a modal progress
' dialog blocks the UI, inserting rows that have no CensusID and updating the rest. The isOKToGo
' flag holds back showing, adding and the save button while an area name is a duplicate, and
' Check_DataChanged drives the save prompt when the user moves to another step.
Imports EVRAZO.FUNCTIONS
Imports EVRAZO.REGISTRY
Imports System.io
Imports Microsoft.Office.Interop
''' <summary>
''' Every handler relies on a fixed nesting when it walks Parent chains. pnlMain holds one
''' TabControl named TabControlJG per job group, and that control's first child is the tab panel
''' holding the buttons and the lbl_CurWeight label. Each census area is a pnlCensusArea panel
''' inside that tab panel, and its Text carries the dt rowNumber. A segment button's Parent.Parent
''' is therefore the TabControl, and an area textbox's Parent.Parent is the tab panel.
''' </summary>
Public Class Frm_CensusDatabase

    Inherits EVRAZO.MDIChild
    ''' <summary>
    ''' Built when the form is constructed, so it is bound to the period and database location held
    ''' by Frm_MDI at that moment. Every database call of this form goes through it, except the raw
    ''' history-table commands.
    ''' </summary>
    Dim AAPFunctions As New FUNCTIONS.AAP_Functions(Frm_MDI.Period_id, Frm_MDI.DB_LOCATION)
    'Declare a flag to check for changes in the data
    Dim Check_DataChanged As Boolean = False

    'Declare arrays to hold the names of the text boxes
    Private MaleControlsNames(8) As String
    ''' <summary>
    ''' Each array has nine slots, 0 to 8. The male, female and total lists fill slots 0 to 7 in one
    ''' shared column order: 0 total, 1 minority, then six race columns, leaving slot 8 unset. The
    ''' header names and texts use all nine slots, with slot 8 being the weight column. The strings
    ''' double as control names in each area panel and as dt column names, so a control's Name can
    ''' index a dt row directly.
    ''' </summary>
    Private FemaleControlsNames(8) As String
    Private TotalControlsNames(8) As String
    Private HeaderControlsNames(8) As String
    Private HeaderControlsText(8) As String

    'Declare a data table() to store the data from the controls and insert it into the database
    Private dt As New DataTable("Step4")
    ''' <summary>
    ''' dt holds one row per census area across all job groups, with every column a string.
    ''' maxRowNumber is only ever incremented, so each row's rowNumber stays unique for the form's
    ''' lifetime even after rows are removed. That number is written into the area panel's Text and
    ''' is the only link between a panel and its row.
    ''' </summary>
    Private maxRowNumber As Int32 = 0
    ''' <summary>
    ''' Cleared by LeaveCensusAreaTextbox when an area name repeats another in the same job group.
    ''' It is set again only when that handler completes without finding a duplicate. While it is
    ''' false, show/hide, add-area and the save picture box do nothing.
    ''' </summary>
    Private isOKToGo As Boolean = True
    Dim log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)
    ''' <summary>
    ''' Created by SaveData and used from the worker thread in SaveCensusData_DataSet. The worker
    ''' drives its progress bar, polls its Stopped flag and closes it to end the modal wait.
    ''' </summary>
    Private frmSaveProgress As frmImportProgress1


    ''' <summary>
    ''' Fills the control-name and header arrays before anything builds controls, because
    ''' Create_Table, AddCensusArea and every handler index them. Only then are the header values
    ''' and the job-group data loaded.
    ''' </summary>
    Public Sub Frm_CensusDatabase_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        log4net.Config.XmlConfigurator.Configure()
        log.Debug(">>")
        Me.WindowState = FormWindowState.Maximized
        MaleControlsNames(0) = "lblMTotalVal"
        MaleControlsNames(1) = "lblMMinorityVal"
        MaleControlsNames(2) = "txtMBlackVal"
        MaleControlsNames(3) = "txtMHispanicVal"
        MaleControlsNames(4) = "txtMAmInVal"
        MaleControlsNames(5) = "txtMAsianVal"
        MaleControlsNames(6) = "txtMWhiteVal"
        MaleControlsNames(7) = "txtMOtherVal"

        FemaleControlsNames(0) = "lblFTotalVal"
        FemaleControlsNames(1) = "lblFMinorityVal"
        FemaleControlsNames(2) = "txtFBlackVal"
        FemaleControlsNames(3) = "txtFHispanicVal"
        FemaleControlsNames(4) = "txtFAmInVal"
        FemaleControlsNames(5) = "txtFAsianVal"
        FemaleControlsNames(6) = "txtFWhiteVal"
        FemaleControlsNames(7) = "txtFOtherVal"

        TotalControlsNames(0) = "lblTTotalVal"
        TotalControlsNames(1) = "lblTMinorityVal"
        TotalControlsNames(2) = "lblTBlackVal"
        TotalControlsNames(3) = "lblTHispanicVal"
        TotalControlsNames(4) = "lblTAmInVal"
        TotalControlsNames(5) = "lblTAsianVal"
        TotalControlsNames(6) = "lblTWhiteVal"
        TotalControlsNames(7) = "lblTOtherVal"

        HeaderControlsNames(0) = "lblTotal"
        HeaderControlsNames(1) = "lblMinority"
        HeaderControlsNames(2) = "lblBlack"
        HeaderControlsNames(3) = "lblHispanic"
        HeaderControlsNames(4) = "lblAmIn"
        HeaderControlsNames(5) = "lblAsian"
        HeaderControlsNames(6) = "lblWhite"
        HeaderControlsNames(7) = "lblOther"
        HeaderControlsNames(8) = "lblWeight"

        HeaderControlsText(0) = "Total"
        HeaderControlsText(1) = "Min."
        HeaderControlsText(2) = "Black"
        HeaderControlsText(3) = "Hisp."
        HeaderControlsText(4) = "Am/In"
        HeaderControlsText(5) = "Asian"
        HeaderControlsText(6) = "White"
        HeaderControlsText(7) = "Bal of not H/L"
        HeaderControlsText(8) = "Weight"

        ' In renew mode the report picture box starts disabled.
        If AAP_Registry.RenewStatus = True Then
            pictureBoxViewReport.Enabled = False
        End If
        ' Loading data        
        lbl_AAPName.Text = AAPFunctions.Get_AAPName
        ' The TextChanged handler is detached while the stored census source is written into the
        ' box. This way loading does not set Check_DataChanged, and leaving an untouched form does
        ' not prompt for a save.
        RemoveHandler txt_Censource.TextChanged, AddressOf Me.txt_Censource_TextChanged
        txt_Censource.Text = AAPFunctions.Census_Source_Data
        AddHandler txt_Censource.TextChanged, AddressOf Me.txt_Censource_TextChanged
        ' Builds the segments and fills dt. Area panels are created only later, from dt, when a
        ' segment's show or add button is pressed.
        LoadInfoDataSet()
        log.Debug("<<")
    End Sub
    ''' <summary>
    ''' Defines dt's 29 string columns. Four hold job group, area name, weight and CensusID, then
    ''' come the 24 cell columns named after the male, female and total controls, and finally
    ''' rowNumber. Existing columns are cleared first so that a second call does not add a column
    ''' name that already exists.
    ''' </summary>
    Sub Create_Table()
        log.Debug(">>")
        dt.Columns.Clear()        
        Dim column As DataColumn
        column = New DataColumn()
        column.DataType = System.Type.GetType("System.String")
        column.ColumnName = "JobGroup"
        dt.Columns.Add(column)

        column = New DataColumn()
        column.DataType = System.Type.GetType("System.String")
        column.ColumnName = "strArea"
        dt.Columns.Add(column)

        column = New DataColumn()
        column.DataType = System.Type.GetType("System.String")
        column.ColumnName = "txt_weight"
        dt.Columns.Add(column)

        'We need to store the CensusID even if it is not a text box
        column = New DataColumn()
        column.DataType = System.Type.GetType("System.String")
        column.ColumnName = "CensusID"
        dt.Columns.Add(column)
        Dim i As Integer
        ' Only slots 0 to 7 are read, so the unset slot 8 of each name list never becomes a
        ' column.
        For i = 0 To 7
            column = New DataColumn()
            column.DataType = System.Type.GetType("System.String")
            column.ColumnName = MaleControlsNames(i)
            dt.Columns.Add(column)
        Next
        For i = 0 To 7
            column = New DataColumn()
            column.DataType = System.Type.GetType("System.String")
            column.ColumnName = FemaleControlsNames(i)
            dt.Columns.Add(column)
        Next

        For i = 0 To 7
            column = New DataColumn()
            column.DataType = System.Type.GetType("System.String")
            column.ColumnName = TotalControlsNames(i)
            dt.Columns.Add(column)
        Next

        column = New DataColumn()
        column.DataType = System.Type.GetType("System.String")
        column.ColumnName = "rowNumber"
        dt.Columns.Add(column)
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Searches only the direct children of the given collection, not nested panels. It returns the
    ''' first control whose Name matches, or Nothing. Names such as pnlCensusArea repeat across
    ''' siblings, so callers that need every match loop over the children themselves.
    ''' </summary>
    Private Function GetControlByName(ByRef controls As Control.ControlCollection, ByRef strName As String) As System.Windows.Forms.Control
        Dim i As Integer
        For i = 0 To controls.Count - 1
            If controls(i).Name = strName Then
                Return controls(i)
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Counts the direct children that carry the given Name. Like GetControlByName, it does not
    ''' descend into nested containers.
    ''' </summary>
    Private Function GetControlsCount(ByRef controls As Control.ControlCollection, ByRef strName As String) As Integer
        Dim i As Integer
        Dim iCount As Integer = 0
        For i = 0 To controls.Count - 1
            If controls(i).Name = strName Then
                iCount += 1
            End If
        Next
        Return iCount
    End Function

    ''' <summary>
    ''' Builds one segment per job group and one dt row per saved census area. Each area needs at
    ''' least three census rows, and only the first three are read. The sex letter in column 2 picks
    ''' which name list receives columns 3 to 10, and the weight in column 11 comes from the first
    ''' row only. An exception stops the whole load with a message, leaving the segments built so
    ''' far in place.
    ''' </summary>
    Private Sub LoadInfoDataSet()
        log.Debug(">>")
        Dim pnlCurrJobGroup As Panel
        Dim i, j As Integer
        Dim floCurWeight As Single
        Dim ocCurrJobGroup As Control
        Try
            create_table()
            Dim aapInfo As DataSet = AAPFunctions.GetAllDistinctJobGroups(False)
            If Not aapInfo Is Nothing Then
                If aapInfo.Tables.Count > 0 Then
                    ' Job groups are read only when the result has at least two columns, because
                    ' both column 0 (the code) and column 1 (the title) are used.
                    If aapInfo.Tables(0).Columns.Count > 1 Then
                        For Each aapRow As DataRow In aapInfo.Tables(0).Rows
                            ' The tab caption shows "code - title", but the TabControl's own Text
                            ' is then set to the bare code. Later handlers compare that Text with
                            ' dt's JobGroup column. If AddJobGroupSegment returned Nothing, the
                            ' next line throws and the outer Catch ends the load.
                            Dim tabJobGroupSegment As DevComponents.DotNetBar.TabControl = AddJobGroupSegment(aapRow(0) & " - " & aapRow(1))
                            tabJobGroupSegment.Text = aapRow(0)
                            ' Each area row supplies the CensusID in column 0 and the area name in
                            ' column 1. floCurWeight restarts at zero for every job group.
                            Dim jobGroupAreas As DataSet = AAPFunctions.GetJGCensusIDAndArea(aapRow(0))
                            If jobGroupAreas IsNot Nothing Then
                                If jobGroupAreas.Tables.Count > 0 Then
                                    floCurWeight = 0
                                    For Each areaRow As DataRow In jobGroupAreas.Tables(0).Rows
                                        Dim censusID As DataSet = AAPFunctions.GetCensusData(areaRow(0))
                                        If censusID IsNot Nothing Then
                                            If censusID.Tables.Count > 0 Then
                                                ' Areas with fewer than three census rows are
                                                ' skipped entirely and get no dt row.
                                                If censusID.Tables(0).Rows.Count > 2 Then
                                                    i = 0
                                                    Dim workRow As DataRow = dt.NewRow
                                                    maxRowNumber += 1
                                                    workRow("rowNumber") = maxRowNumber.ToString
                                                    workRow("JobGroup") = aapRow(0).ToString
                                                    workRow("strArea") = areaRow(1).ToString
                                                    workRow("CensusID") = areaRow(0).ToString
                                                    Dim row As DataRow
                                                    Dim strSex As String
                                                    ' Rows are matched by their upper-cased sex letter,
                                                    ' not by position, so M, F and T may arrive in any
                                                    ' order. A letter other than these three leaves that
                                                    ' set of columns unset in the new row.
                                                    For i = 0 To 2 ' rows for male, female and total
                                                        row = censusID.Tables(0).Rows(i)
                                                        strSex = CType(row(2), String).ToUpper
                                                        Select Case strSex
                                                            Case Is = "M"
                                                                For j = 0 To 7
                                                                    ' Values are stored as text rounded to one decimal,
                                                                    ' e.g. 12.34 becomes "12.3" and 7 becomes "7.0". The
                                                                    ' area controls later display these strings
                                                                    ' unchanged.
                                                                    workRow(MaleControlsNames(j)) = String.Format("{0:0.0}", row(3 + j))
                                                                Next
                                                            Case Is = "F"
                                                                For j = 0 To 7
                                                                    workRow(FemaleControlsNames(j)) = String.Format("{0:0.0}", row(3 + j))
                                                                Next
                                                            Case Is = "T"
                                                                For j = 0 To 7
                                                                    workRow(TotalControlsNames(j)) = String.Format("{0:0.0}", row(3 + j))
                                                                Next
                                                        End Select
                                                        ' Weight is read from whichever row comes first (i =
                                                        ' 0), whatever its sex letter, and added to the job
                                                        ' group's running sum. For example, areas weighted
                                                        ' 60 and 40 give 100.
                                                        If i = 0 Then
                                                            workRow("txt_weight") = String.Format("{0:0.0}", row(11))
                                                            floCurWeight += row(11)
                                                        End If
                                                    Next
                                                    dt.Rows.Add(workRow)
                                                    'Now we add the labels showing all %
                                                    ocCurrJobGroup = GetControlByName(tabJobGroupSegment.Controls(0).Controls, "lbl_CurWeight")
                                                    ocCurrJobGroup.Text = String.Format("{0:0.0}", floCurWeight)
                                                    ' The label text is compared numerically with 100
                                                    ' and 0. "100.0" or "0.0" keep the default color,
                                                    ' while areas of 60 and 30 give "90.0" and turn it
                                                    ' red. Unlike the per-area total check, this rule
                                                    ' has no tolerance.
                                                    If (ocCurrJobGroup.Text <> 100) And (ocCurrJobGroup.Text <> 0) Then
                                                        ocCurrJobGroup.BackColor = Color.Red
                                                    Else
                                                        ocCurrJobGroup.BackColor = Control.DefaultBackColor
                                                    End If
                                                End If
                                            End If
                                        End If
                                    Next
                                End If
                            End If
                        Next
                    End If
                End If
                ' Label1, which shows field guidance, is given a width equal to pnlMain's left
                ' offset. Resize, Shown and txt_Enter repeat this sizing.
                Label1.Size = New Size(Me.pnlMain.Location.X, Label1.Size.Height)
            End If
        Catch ex As Exception
            log.Error("", ex)
            MsgBox(ex.Message)
        End Try
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Goes back to the feeder database step. If edits are pending, the user may save first.
    ''' SaveData blocks until its progress dialog closes, so the save has finished or stopped before
    ''' this form closes.
    ''' </summary>
    Private Sub PictureBox5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        log.Debug(">>")
        PictureBox5.Focus()
        If Check_DataChanged = True Then
            Dim result As Short = MsgBox("You have made changes to your AAP. Do you want to save them?", MsgBoxStyle.YesNo, "EVRAZO")
            If result = MsgBoxResult.Yes Then
                SaveData()
            End If
        End If
        ' The new form takes this form's MDI parent before this one closes, then is shown inside
        ' the same parent.
        Dim FeederDatabase As New Frm_FeederDatabase()
        FeederDatabase.MdiParent = Me.MdiParent
        Me.Close()
        FeederDatabase.Show()
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Moves on to the availability analysis step, after the same optional save as the back button.
    ''' </summary>
    Private Sub PictureBox6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        log.Debug(">>")
        Dim NewArray As New AAP_MENU_ARRAY
        Dim isDoForward As Boolean = True
        Dim Flag_ImpactAnalysisExist As Boolean = False
        Dim percent As Double = 0.0
        PictureBox6.Focus()
        If Check_DataChanged = True Then
            Dim result As Short = MsgBox("You have made changes to your AAP. Do you want to save them?", MsgBoxStyle.YesNo, "EVRAZO")
            If result = MsgBoxResult.Yes Then
                SaveData()
            End If
        End If
        ' Init_array is called before entry 4 of the shared Menu_Array is read. A False entry
        ' shows the reminder below.
        NewArray.Init_array()
        If AAP_MENU_ARRAY.Menu_Array.Item(4) = False Then
            Dim Result As Short = MsgBox("If you have not entered census data for all job groups, please come back later to complete this step.", MsgBoxStyle.OkOnly, "EVRAZO")
            ' The box offers only OK, so Result is OK and matches neither case. isDoForward keeps
            ' its initial True, and navigation goes ahead after the reminder.
            Select Case Result
                Case MsgBoxResult.Yes
                    isDoForward = True
                Case MsgBoxResult.No
                    isDoForward = False
            End Select
        End If
        If isDoForward = True Then
            Dim AvailabilityAnalysis As New Frm_AvailabilityAnalysis()
            AvailabilityAnalysis.MdiParent = Me.MdiParent
            Me.Close()
            AvailabilityAnalysis.Show()
        End If
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Builds one empty area panel, 115 pixels high, below the last control of the given tab panel.
    ''' It holds the area textbox, a remove button, the Sex/M/F/T labels, nine column headers, the
    ''' 3-by-8 grid of cells and a weight textbox. The tab panel and its TabControl grow to make
    ''' room, and every later segment in pnlMain moves down by the same height. It neither reads nor
    ''' writes dt; callers fill the controls and set the panel's Text to the row's rowNumber. On
    ''' exception it shows the message and returns Nothing.
    ''' </summary>
    Private Function AddCensusArea(ByRef pnlCurrJobGroup As Panel) As Panel
        log.Debug(">>")
        Try
            Dim pnlCensusArea As New System.Windows.Forms.Panel
            Dim i As Integer
            'Placing the Panel below the last control
            Dim ocLastControl As Control = pnlCurrJobGroup.Controls(pnlCurrJobGroup.Controls.Count - 1)
            ' Area panels stack: the first goes under the tab panel's last button, and each later
            ' one goes under the most recently added area panel, since that is the last child.
            pnlCensusArea.Location = New System.Drawing.Point(0, ocLastControl.Top + ocLastControl.Height)
            pnlCensusArea.Name = "pnlCensusArea"
            pnlCensusArea.Size = New System.Drawing.Size(pnlCurrJobGroup.Size.Width, 115)
            'Setting some properties of the Panel
            pnlCensusArea.BackColor = Color.Transparent
            pnlCensusArea.Text = ""
            Dim gBox As New System.Windows.Forms.GroupBox()
            pnlCensusArea.Controls.Add(gBox)
            gBox.Location = New System.Drawing.Point(0, 5)
            ' A group box only two pixels high, one pixel wider than the tab panel, draws a
            ' separator line along the top of the area.
            gBox.Size = New System.Drawing.Size(pnlCurrJobGroup.Size.Width + 1, 2)
            'Adding all controls to the panel
            'First the textbox for the census area
            Dim txtCensusArea As New System.Windows.Forms.TextBox
            ' The area name is typed here, up to 40 characters. On Leave it is checked for
            ' duplicates and copied into dt, and on Enter its guidance text appears in Label1.
            pnlCensusArea.Controls.Add(txtCensusArea)
            'Setting its properties
            txtCensusArea.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txtCensusArea.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txtCensusArea.ForeColor = System.Drawing.Color.Blue
            txtCensusArea.Location = New System.Drawing.Point(5, 10)
            txtCensusArea.MaxLength = 40
            txtCensusArea.Name = "txtCensusArea"
            txtCensusArea.Size = New System.Drawing.Size(190, 23)
            txtCensusArea.Text = ""
            'And its events
            AddHandler txtCensusArea.Leave, AddressOf LeaveCensusAreaTextbox
            AddHandler txtCensusArea.Enter, AddressOf txt_Enter
            AddHandler txtCensusArea.KeyDown, AddressOf txt_KeyDown
            'The remove area button
            Dim btnRemoveArea As New System.Windows.Forms.PictureBox
            ' Anchored bottom-left, this button calls RemoveAreaFromJobGroup, which finds its area
            ' panel as this control's Parent.
            pnlCensusArea.Controls.Add(btnRemoveArea)
            'Setting its properties
            btnRemoveArea.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
            btnRemoveArea.BackColor = System.Drawing.Color.Transparent
            btnRemoveArea.Cursor = System.Windows.Forms.Cursors.Hand
            btnRemoveArea.Image = My.Resources.Resources.btn_remove_area
            btnRemoveArea.Location = New System.Drawing.Point(5, 40)
            btnRemoveArea.Name = "btnRemoveArea"
            btnRemoveArea.Size = New System.Drawing.Size(96, 20)
            btnRemoveArea.TabStop = False
            'And its events
            AddHandler btnRemoveArea.Click, AddressOf RemoveAreaFromJobGroup
            'Now we add the labels for the sex column
            Dim lblSex As New System.Windows.Forms.Label
            pnlCensusArea.Controls.Add(lblSex)
            'Setting its properties
            lblSex.BackColor = System.Drawing.Color.Transparent
            ' The Sex header and the column headers scale their font size by
            ' Frm_MDI.CurrentFactorX, while the M/F/T letters and the cells keep fixed sizes.
            lblSex.Font = New System.Drawing.Font("Verdana", 8.25 * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lblSex.ForeColor = System.Drawing.Color.LightSlateGray
            lblSex.Location = New System.Drawing.Point(204, 12)
            lblSex.Name = "lblSex"
            lblSex.Size = New System.Drawing.Size(32, 16)
            lblSex.Text = "Sex"
            lblSex.TextAlign = System.Drawing.ContentAlignment.MiddleCenter


            Dim lblM As New System.Windows.Forms.Label
            pnlCensusArea.Controls.Add(lblM)
            'Setting its properties
            lblM.BackColor = System.Drawing.Color.Transparent
            lblM.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lblM.ForeColor = System.Drawing.Color.Black
            lblM.Location = New System.Drawing.Point(204, 36)
            lblM.Name = "lblM"
            lblM.Size = New System.Drawing.Size(32, 16)
            lblM.Text = "M"
            lblM.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim lblF As New System.Windows.Forms.Label
            pnlCensusArea.Controls.Add(lblF)
            'Setting its properties
            lblF.BackColor = System.Drawing.Color.Transparent
            lblF.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lblF.ForeColor = System.Drawing.Color.Black
            lblF.Location = New System.Drawing.Point(204, 60)
            lblF.Name = "lblF"
            lblF.Size = New System.Drawing.Size(32, 16)
            lblF.Text = "F"
            lblF.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            Dim lblT As New System.Windows.Forms.Label
            pnlCensusArea.Controls.Add(lblT)
            'Setting its properties
            lblT.BackColor = System.Drawing.Color.Transparent
            lblT.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lblT.ForeColor = System.Drawing.Color.Red
            lblT.Location = New System.Drawing.Point(204, 84)
            lblT.Name = "lblT"
            lblT.Size = New System.Drawing.Size(32, 16)
            lblT.Text = "T"
            lblT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

            ' Columns are 56 pixels apart starting at x = 252, so column i sits at 252 + 56*i.
            ' Column 8 (Weight) lands at x = 700, the same x as the weight textbox. The cells
            ' below use the same formula, so headers and cells line up.
            For i = 0 To 8
                Dim lblHeader As New System.Windows.Forms.Label
                pnlCensusArea.Controls.Add(lblHeader)
                'Setting its properties
                lblHeader.BackColor = Color.Transparent
                lblHeader.ForeColor = Color.LightSlateGray
                ' Column 7 has the longest caption. It gets a smaller font and a height of 32
                ' pixels for two lines, and is raised to y = 3 so it stays above the first cell
                ' row at y = 36.
                If i = 7 Then
                    lblHeader.Font = New Font("Verdana", 7.25 * Frm_MDI.CurrentFactorX, FontStyle.Bold, GraphicsUnit.Point, CType(204, Byte))
                Else
                    lblHeader.Font = New Font("Verdana", 8.25 * Frm_MDI.CurrentFactorX, FontStyle.Bold, GraphicsUnit.Point, CType(204, Byte))
                End If

                If i = 7 Then
                    lblHeader.Location = New Point(252 + (56 * i), 3)
                Else
                    lblHeader.Location = New Point(252 + (56 * i), 12)
                End If
                lblHeader.Name = HeaderControlsNames(i)
                If i = 7 Then
                    lblHeader.Size = New System.Drawing.Size(50, 32)
                Else
                    lblHeader.Size = New System.Drawing.Size(50, 16)
                End If

                lblHeader.Text = HeaderControlsText(i)
                lblHeader.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            Next

            ' posting values for male controls
            For i = 0 To 7
                ' In the male row, slots 0 and 1 (total and minority) are read-only labels filled
                ' by LeaveRaceTextbox, and slots 2 to 7 are editable textboxes. All start at "0.0"
                ' at y = 36.
                If i <= 1 Then
                    Dim lblValues As New System.Windows.Forms.Label
                    pnlCensusArea.Controls.Add(lblValues)
                    'Setting its property
                    lblValues.BackColor = System.Drawing.SystemColors.Control
                    lblValues.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
                    lblValues.FlatStyle = System.Windows.Forms.FlatStyle.Flat
                    lblValues.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
                    lblValues.Location = New System.Drawing.Point(252 + (56 * i), 36)
                    lblValues.Name = MaleControlsNames(i)
                    lblValues.Size = New System.Drawing.Size(48, 18)
                    lblValues.Text = "0.0"
                    lblValues.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
                Else
                    ' Now the M & F values
                    Dim txtValue As New System.Windows.Forms.TextBox
                    pnlCensusArea.Controls.Add(txtValue)
                    txtValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                    txtValue.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
                    txtValue.ForeColor = System.Drawing.Color.Blue
                    txtValue.Location = New System.Drawing.Point(252 + (56 * i), 36)
                    ' Typed input is capped at four characters, e.g. "12.5" or "100". MaxLength
                    ' does not limit text set in code, so formatted values such as "100.0" still
                    ' appear.
                    txtValue.MaxLength = 4
                    txtValue.Name = MaleControlsNames(i)
                    txtValue.Size = New System.Drawing.Size(48, 18)
                    txtValue.TabIndex = 303
                    txtValue.Text = "0.0"
                    txtValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
                    'And its events
                    AddHandler txtValue.Leave, AddressOf LeaveRaceTextbox
                    ' Leave recalculates the totals and stores the panel's cells in dt. Enter
                    ' shows the race-specific hint, and pressing the Enter key moves to the next
                    ' field.
                    AddHandler txtValue.Enter, AddressOf txt_Enter
                    AddHandler txtValue.KeyDown, AddressOf txt_KeyDown
                End If
            Next

            ' posting values for female controls
            For i = 0 To 7
                ' The female row mirrors the male row at y = 60. It uses the female names, so
                ' LeaveRaceTextbox can tell the sexes apart by the txtF prefix.
                If i <= 1 Then
                    Dim lblValues As New System.Windows.Forms.Label
                    pnlCensusArea.Controls.Add(lblValues)
                    'Setting its property
                    lblValues.BackColor = System.Drawing.SystemColors.Control
                    lblValues.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
                    lblValues.FlatStyle = System.Windows.Forms.FlatStyle.Flat
                    lblValues.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
                    lblValues.Location = New System.Drawing.Point(252 + (56 * i), 60)
                    lblValues.Name = FemaleControlsNames(i)
                    lblValues.Size = New System.Drawing.Size(48, 18)
                    lblValues.Text = "0.0"
                    lblValues.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
                Else
                    Dim txtValue As New System.Windows.Forms.TextBox
                    pnlCensusArea.Controls.Add(txtValue)
                    txtValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                    txtValue.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
                    txtValue.ForeColor = System.Drawing.Color.Blue
                    txtValue.Location = New System.Drawing.Point(252 + (56 * i), 60)
                    txtValue.MaxLength = 4
                    txtValue.Name = FemaleControlsNames(i)
                    txtValue.Size = New System.Drawing.Size(48, 18)
                    txtValue.TabIndex = 303
                    txtValue.Text = "0.0"
                    txtValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
                    'And its events
                    AddHandler txtValue.Leave, AddressOf LeaveRaceTextbox
                    AddHandler txtValue.Enter, AddressOf txt_Enter
                    AddHandler txtValue.KeyDown, AddressOf txt_KeyDown
                End If
            Next

            ' posting values for total controls
            For i = 0 To 7
                ' The total row at y = 84 holds only labels. Its values come from
                ' LeaveRaceTextbox, or from dt when the panel is refilled.
                Dim lblValues As New System.Windows.Forms.Label
                pnlCensusArea.Controls.Add(lblValues)
                'Setting its property
                lblValues.BackColor = System.Drawing.SystemColors.Control
                lblValues.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
                lblValues.FlatStyle = System.Windows.Forms.FlatStyle.Flat
                lblValues.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
                lblValues.Location = New System.Drawing.Point(252 + (56 * i), 84)
                lblValues.Name = TotalControlsNames(i)
                lblValues.Size = New System.Drawing.Size(48, 18)
                lblValues.Text = "0.0"
                lblValues.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            Next
            'Now we add a textbox showing the weight of this census area
            Dim txt_weight As New System.Windows.Forms.TextBox
            pnlCensusArea.Controls.Add(txt_weight)
            'Setting its property
            txt_weight.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            txt_weight.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_weight.ForeColor = System.Drawing.Color.Blue
            txt_weight.Location = New System.Drawing.Point(700, 36)
            txt_weight.MaxLength = 4
            txt_weight.Name = "txt_weight"
            txt_weight.Size = New System.Drawing.Size(48, 18)
            ' The default weight is "100.0" only when the target panel holds exactly one control
            ' at this point, otherwise "0.0". The new area panel is added later, so it is not
            ' counted. Show/hide overwrites this text from dt when it refills panels.
            If pnlCurrJobGroup.Controls.Count = 1 Then
                txt_weight.Text = "100.0"
            Else
                txt_weight.Text = "0.0"
            End If
            txt_weight.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            'And its events
            AddHandler txt_weight.Leave, AddressOf LeaveWeightTextbox
            ' Leave re-sums the job group's weights and stores this weight in dt.
            AddHandler txt_weight.Enter, AddressOf txt_Enter
            AddHandler txt_weight.KeyDown, AddressOf txt_KeyDown
            'Calculating the numbers of controls we need to move
            For i = 0 To pnlMain.Controls.Count - 1
                'Finding out the position of the current Job Group segment
                If pnlMain.Controls(i).Top > pnlCurrJobGroup.Parent.Top Then
                    ' Every pnlMain child whose top lies below this segment's TabControl moves
                    ' down by the new panel's height. Comparing tops rather than indexes works
                    ' however the children are ordered.
                    pnlMain.Controls(i).Top += pnlCensusArea.Height
                End If
            Next
            'Moving the remaining controls
            pnlCurrJobGroup.Height += pnlCensusArea.Height
            ' Both the tab panel and its TabControl grow by the area height so the new panel shows
            ' inside the segment. The panel is added only after the resize.
            pnlCurrJobGroup.Parent.Height += pnlCensusArea.Height
            pnlCurrJobGroup.Controls.Add(pnlCensusArea)
            'Adding the panel to the collection
            AddCensusArea = pnlCensusArea
            ' Exit Function returns the panel directly, so the closing debug line below runs only
            ' after an exception, when the function returns Nothing.
            Exit Function
        Catch ex As Exception
            log.Error("", ex)
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Exception")
        End Try
        log.Debug("<<")
    End Function

    ''' <summary>
    ''' Creates a job-group segment: a TabControl with a single tab captioned strName, and a
    ''' 40-pixel tab panel. The tab panel holds the show, add and remove-all buttons, plus the
    ''' Current weight caption and its lbl_CurWeight value label. The segment is added to pnlMain at
    ''' x = 10, one pixel overlapping the last existing child, or at the top when pnlMain is empty.
    ''' It returns the TabControl, or Nothing after showing the exception message.
    ''' </summary>
    Private Function AddJobGroupSegment(ByRef strName As String) As DevComponents.DotNetBar.TabControl
        log.Debug(">>")
        Try
            ' Creating several elements for the tabs
            Dim iTabGroup As New DevComponents.DotNetBar.TabItem(components) : Dim iTabControl As New DevComponents.DotNetBar.TabControl
            Dim iTabControlPanel As New DevComponents.DotNetBar.TabControlPanel : Dim pbxAddCensus As New PictureBox
            Dim lblCurrentWeight As New Label
            Dim lblCurrentWeightValue As New Label
            Dim pbxRemoveAreas As New PictureBox
            Dim pbxShowHideAreas As New PictureBox

            ' Configuring the main tabcontrol and its collections
            CType(iTabControl, System.ComponentModel.ISupportInitialize).BeginInit()
            iTabControl.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left)
            iTabControl.CanReorderTabs = True
            iTabControl.ColorScheme.TabBackground = System.Drawing.Color.White
            iTabControl.ColorScheme.TabBackground2 = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(215, Byte), Integer))
            iTabControl.ColorScheme.TabBorder = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(153, Byte), Integer))
            iTabControl.ColorScheme.TabItemBackground = System.Drawing.Color.Transparent
            iTabControl.ColorScheme.TabItemBackground2 = System.Drawing.Color.Transparent
            iTabControl.ColorScheme.TabItemBorder = System.Drawing.Color.Transparent
            iTabControl.ColorScheme.TabItemBorderDark = System.Drawing.Color.Transparent
            iTabControl.ColorScheme.TabItemBorderLight = System.Drawing.Color.Transparent
            iTabControl.ColorScheme.TabItemHotBackground = System.Drawing.Color.Transparent
            iTabControl.ColorScheme.TabItemHotBackground2 = System.Drawing.Color.Transparent
            iTabControl.ColorScheme.TabItemHotBorder = System.Drawing.Color.Transparent
            iTabControl.ColorScheme.TabItemHotBorderDark = System.Drawing.Color.Transparent
            iTabControl.ColorScheme.TabItemHotBorderLight = System.Drawing.Color.Transparent
            iTabControl.ColorScheme.TabItemSelectedBackground = System.Drawing.Color.Transparent
            iTabControl.ColorScheme.TabItemSelectedBackground2 = System.Drawing.Color.Transparent
            iTabControl.ColorScheme.TabItemSelectedBorder = System.Drawing.Color.Transparent
            iTabControl.ColorScheme.TabItemSelectedBorderDark = System.Drawing.Color.Transparent
            iTabControl.ColorScheme.TabItemSelectedBorderLight = System.Drawing.Color.Transparent
            iTabControl.ColorScheme.TabItemSelectedText = System.Drawing.Color.Black
            iTabControl.ColorScheme.TabPanelBackground = System.Drawing.Color.White
            iTabControl.ColorScheme.TabPanelBackground2 = System.Drawing.Color.White
            iTabControl.ColorScheme.TabPanelBorder = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(153, Byte), Integer))
            ' The tab panel is the first child added, which is why the rest of the form reaches it
            ' as Controls(0) of the TabControl.
            iTabControl.Controls.Add(iTabControlPanel) 'GROUP PANEL
            iTabControl.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Show/hide recognises segments among pnlMain's children by this exact name.
            iTabControl.Name = "TabControlJG"
            iTabControl.SelectedTabFont = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            iTabControl.SelectedTabIndex = 0
            ' The segment starts 65 pixels tall: 25 for the tab strip and 40 for the panel.
            ' AddCensusArea and the removal handlers change this height by multiples of the area
            ' height.
            iTabControl.Size = New System.Drawing.Size(756, 65)
            iTabControl.Style = DevComponents.DotNetBar.eTabStripStyle.VS2005
            iTabControl.TabLayoutType = DevComponents.DotNetBar.eTabLayoutType.FixedWithNavigationBox
            iTabControl.Tabs.Add(iTabGroup)
            iTabControl.TabScrollAutoRepeat = True
            'Now adding ALL of the elements with its specific values for each control
            'The TabControlPanel
            iTabControlPanel.Anchor = System.Windows.Forms.AnchorStyles.Top
            iTabControlPanel.AntiAlias = True
            iTabControlPanel.Controls.Add(lblCurrentWeight)
            iTabControlPanel.Controls.Add(lblCurrentWeightValue)
            iTabControlPanel.Controls.Add(pbxAddCensus) 'ADD CENSUS BUTTON
            iTabControlPanel.Controls.Add(pbxRemoveAreas) 'REMOVE ALL BUTTON
            iTabControlPanel.Controls.Add(pbxShowHideAreas)  'SHOW HIDE BUTTON
            iTabControlPanel.DockPadding.All = 1
            iTabControlPanel.Location = New System.Drawing.Point(0, 25)
            iTabControlPanel.Name = "TabControlPanelJG"
            iTabControlPanel.Size = New System.Drawing.Size(756, 40)
            iTabControlPanel.Style.Alignment = System.Drawing.StringAlignment.Center
            iTabControlPanel.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer))
            iTabControlPanel.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(238, Byte), Integer))
            iTabControlPanel.Style.BackgroundImagePosition = DevComponents.DotNetBar.eBackgroundImagePosition.Tile
            iTabControlPanel.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
            iTabControlPanel.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(153, Byte), Integer))
            iTabControlPanel.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
                        Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
            iTabControlPanel.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
            iTabControlPanel.Style.GradientAngle = 90
            iTabControlPanel.StyleMouseDown.Alignment = System.Drawing.StringAlignment.Center
            iTabControlPanel.StyleMouseDown.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedText
            iTabControlPanel.StyleMouseOver.Alignment = System.Drawing.StringAlignment.Center
            iTabControlPanel.StyleMouseOver.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemHotText
            iTabControlPanel.TabItem = iTabGroup
            ' Each segment is placed under the current last child of pnlMain, which during loading
            ' is the previous segment, so segments stack in job-group order.
            If pnlMain.Controls.Count > 0 Then
                Dim ocLastControl As Control = pnlMain.Controls(pnlMain.Controls.Count - 1)
                iTabControl.Location = New System.Drawing.Point(10, ocLastControl.Top + ocLastControl.Height + -1)
            Else
                iTabControl.Location = New System.Drawing.Point(10, 0)
            End If
            'btnRemoveAllAreas
            pbxRemoveAreas.BackColor = System.Drawing.Color.Transparent
            pbxRemoveAreas.Cursor = System.Windows.Forms.Cursors.Hand
            pbxRemoveAreas.Image = My.Resources.Resources.btn_remove_all_areas
            ' The buttons line up toward the right of the 756-pixel panel: show at x = 475, add at
            ' 555 and remove-all at 635.
            pbxRemoveAreas.Location = New System.Drawing.Point(635, 8)
            pbxRemoveAreas.Name = "btnRemoveAllAreas"
            pbxRemoveAreas.Size = New System.Drawing.Size(116, 20)
            pbxRemoveAreas.TabStop = False
            AddHandler pbxRemoveAreas.Click, AddressOf RemoveAllAreasFromJobGroup
            'btnAddCensus
            pbxAddCensus.BackColor = System.Drawing.Color.Transparent
            pbxAddCensus.Cursor = System.Windows.Forms.Cursors.Hand
            pbxAddCensus.Image = My.Resources.Resources.btn_add_area
            pbxAddCensus.Location = New System.Drawing.Point(555, 8)
            pbxAddCensus.Name = "btnAddCensus"
            pbxAddCensus.Size = New System.Drawing.Size(76, 20)
            pbxAddCensus.TabStop = False
            AddHandler pbxAddCensus.Click, AddressOf btnAddCensus_Click
            'btnShowHideAreas
            pbxShowHideAreas.BackColor = System.Drawing.Color.Transparent
            pbxShowHideAreas.Cursor = System.Windows.Forms.Cursors.Hand
            pbxShowHideAreas.Image = My.Resources.Resources.btn_show_areas
            pbxShowHideAreas.Location = New System.Drawing.Point(475, 8)
            pbxShowHideAreas.Name = "btnShowHideAreas"
            pbxShowHideAreas.Size = New System.Drawing.Size(76, 20)
            pbxShowHideAreas.TabStop = False
            AddHandler pbxShowHideAreas.Click, AddressOf btnShowHideAreas_Click
            'lblCurrentWeight
            lblCurrentWeight.BackColor = System.Drawing.Color.Transparent
            lblCurrentWeight.Font = New System.Drawing.Font("Verdana", 8.25 * Frm_MDI.CurrentFactorX, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lblCurrentWeight.Location = New System.Drawing.Point(310, 10)
            lblCurrentWeight.Name = "Label1"
            lblCurrentWeight.Size = New System.Drawing.Size(100, 16)
            lblCurrentWeight.TabIndex = 298
            lblCurrentWeight.Text = "Current weight"
            lblCurrentWeight.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            'lblCurrentWeightValue
            lblCurrentWeightValue.BackColor = System.Drawing.SystemColors.Control
            lblCurrentWeightValue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lblCurrentWeightValue.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            lblCurrentWeightValue.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            lblCurrentWeightValue.Location = New System.Drawing.Point(420, 8)
            ' Handlers look this label up by name to display and color the segment's weight sum.
            lblCurrentWeightValue.Name = "lbl_CurWeight"
            lblCurrentWeightValue.Size = New System.Drawing.Size(48, 18)
            lblCurrentWeightValue.TabIndex = 364
            lblCurrentWeightValue.Text = "0.0"
            lblCurrentWeightValue.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            ' Setting some properties of the Tabpage
            iTabGroup.AttachedControl = iTabControlPanel
            iTabGroup.Name = "TabItemjg" & strName
            iTabGroup.Text = strName
            pnlMain.Controls.Add(iTabControl)
            ' EndInit closes the BeginInit bracket opened before configuration, after the control
            ' has been added to pnlMain.
            CType(iTabControl, System.ComponentModel.ISupportInitialize).EndInit()
            AddJobGroupSegment = iTabControl
            Exit Function
        Catch ex As Exception
            log.Error("", ex)
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Exception")
        End Try
        log.Debug("<<")
    End Function

    ''' <summary>
    ''' This removes 
    ''' 1° TO RECEIVE THE SIGN (PLUS) DEPENDS OF SENDER.
    ''' 2° All controls that are contain pnlCensusArea to shows.
    ''' 3° It sends to create Area to current Jobgroup.
    ''' 4° And after all MoveUP the pnlcurrJobGroup
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub btnShowHideAreas_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Despite its name, this always expands. First every segment in pnlMain is collapsed by
        ' removing its area panels and pulling later segments up. Then the clicked segment gets
        ' one new panel per dt row whose JobGroup equals the TabControl's Text. Each panel's Text
        ' is set to its row's rowNumber, the total cell is colored by the ±2 rule, and
        ' lbl_CurWeight shows the sum of the weights read from dt. Panels are rebuilt from dt, so
        ' only what the Leave handlers have already stored there reappears. Nothing happens while
        ' isOKToGo is false.
        log.Debug(">>")
        Dim PictureBox As PictureBox
        Dim i As Integer
        Dim currAreaCensusControl As Control
        Dim TabControlJG As DevComponents.DotNetBar.TabControl
        Dim pnlCensusArea As Panel
        Dim j As Integer
        Dim FloTotalCurWeight As Single
        Dim ocCurrJobGroup As Control
        Dim cCurRemoveColRow As Control
        Dim heightRemove As Integer
        Dim idxRemove As Integer
        Dim SiteRowRemove As Integer
        Try
            PictureBox = CType(sender, PictureBox)
            PictureBox.Focus()
            If isOKToGo = True Then
                ' first step remove all areas to Show 
                For Each cCurRemoveColRow In pnlMain.Controls
                    
                    ' Only segment TabControls are processed; other pnlMain children are skipped.
                    ' Controls(0) of each is its tab panel.
                    If CType(cCurRemoveColRow.Name, String) = "TabControlJG" Then
                        Dim pPnlTabPage As Control
                        pPnlTabPage = cCurRemoveColRow.Controls(0)
                        If Not pPnlTabPage Is Nothing Then
                            'Getting the position of the current panel
                            heightRemove = 0
                            ' Walks backwards so that removing a panel does not shift the indexes
                            ' of children not yet visited. The heights are summed to know how far
                            ' to shrink.
                            For idxRemove = (pPnlTabPage.Controls.Count - 1) To 0 Step -1
                                currAreaCensusControl = pPnlTabPage.Controls(idxRemove)
                                If CType(currAreaCensusControl.Name, String) = "pnlCensusArea" Then
                                    pPnlTabPage.Controls.Remove(currAreaCensusControl)
                                    heightRemove = heightRemove + currAreaCensusControl.Height
                                End If
                            Next

                            ' Shrinks the tab panel and the TabControl by the removed height, then
                            ' moves every later segment up by the same amount. A segment with no
                            ' area panels has a height of 0 removed and stays where it is.
                            pPnlTabPage.Height -= heightRemove
                            cCurRemoveColRow.Height -= heightRemove
                            'Calculating the numbers of controls we need to move
                            For idxRemove = 0 To pnlMain.Controls.Count - 1
                                currAreaCensusControl = pnlMain.Controls(idxRemove)
                                'Finding out the position of the current Job Group segment
                                If currAreaCensusControl.Top > cCurRemoveColRow.Top Then
                                    currAreaCensusControl.Top -= heightRemove
                                End If
                            Next
                        End If

                    End If
                Next

                ' The clicked show button sits in the tab panel, so its grandparent is the
                ' segment's TabControl, whose Text is the job-group code.
                TabControlJG = CType(CType(sender, Windows.Forms.PictureBox).Parent.Parent, DevComponents.DotNetBar.TabControl)
                Dim workRow As DataRow
                pnlCensusArea = Nothing
                ' Rows are visited in dt's order, so areas reappear in the order they were loaded
                ' or added.
                For Each workRow In dt.Rows
                    If workRow("JobGroup").ToString = TabControlJG.Text Then
                        pnlCensusArea = AddCensusArea(TabControlJG.Controls(0))
                        If Not pnlCensusArea Is Nothing Then
                            currAreaCensusControl = GetControlByName(pnlCensusArea.Controls, "txtCensusArea")
                            If Not currAreaCensusControl Is Nothing Then
                                currAreaCensusControl.Text = workRow("strArea").ToString
                            End If
                            For i = 0 To 7
                                currAreaCensusControl = GetControlByName(pnlCensusArea.Controls, MaleControlsNames(i))
                                currAreaCensusControl.Text = workRow(MaleControlsNames(i)).ToString
                            Next
                            For i = 0 To 7
                                currAreaCensusControl = GetControlByName(pnlCensusArea.Controls, FemaleControlsNames(i))
                                currAreaCensusControl.Text = workRow(FemaleControlsNames(i)).ToString
                            Next
                            For i = 0 To 7
                                currAreaCensusControl = GetControlByName(pnlCensusArea.Controls, TotalControlsNames(i))
                                currAreaCensusControl.Text = workRow(TotalControlsNames(i)).ToString
                                If i = 0 Then
                                    ' The total cell turns red when it is more than 2 away from
                                    ' 100 and not zero. For example, 97.5 (off by 2.5) is red,
                                    ' while 98.5 and an untouched 0.0 keep the default color.
                                    If (((Math.Abs(workRow(TotalControlsNames(i)) - 100) > 2) And (workRow(TotalControlsNames(i)) <> 0.0#))) Then
                                        currAreaCensusControl.BackColor = Color.Red
                                    Else
                                        currAreaCensusControl.BackColor = Control.DefaultBackColor
                                    End If
                                End If
                            Next
                            currAreaCensusControl = GetControlByName(pnlCensusArea.Controls, "txt_weight")
                            currAreaCensusControl.Text = workRow("txt_weight").ToString
                            ' Weights come from the dt text and are summed as numbers, e.g. "50.0"
                            ' + "25.0" + "25.0" gives 100.
                            FloTotalCurWeight += workRow("txt_weight")
                            ' Every Leave handler and the remove button use this Text to find the
                            ' panel's dt row.
                            pnlCensusArea.Text = CType(workRow("rowNumber"), String)

                        End If

                    End If
                Next

                'Now that we have filled all data, we have to show the current weight
                ocCurrJobGroup = GetControlByName(TabControlJG.Controls(0).Controls, "lbl_CurWeight")
                ' The weight label follows the same exact-100-or-0 rule as during loading.
                ocCurrJobGroup.Text = String.Format("{0:0.0}", FloTotalCurWeight)
                If (ocCurrJobGroup.Text <> 100) And (ocCurrJobGroup.Text <> 0) Then
                    ocCurrJobGroup.BackColor = Color.Red
                Else
                    ocCurrJobGroup.BackColor = System.Windows.Forms.Control.DefaultBackColor
                End If
            End If


        Catch ex As Exception
            log.Error("", ex)
            MsgBox(ex.Message)
        End Try
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Adds a blank area to the clicked segment. The segment is first expanded through
    ''' btnShowHideAreas_Click, so the new panel stacks under the existing ones; that call also
    ''' collapses the other segments. At most 20 areas are allowed, counted from the area panels now
    ''' in the tab panel. The new dt row has an empty CensusID, which marks it for insertion on
    ''' save, plus an empty area name and "0.0" in every cell and in the weight.
    ''' </summary>
    Private Sub btnAddCensus_Click(ByVal sender As Object, ByVal e As EventArgs)
        log.Debug(">>")
        Try
            'Local scope
            Dim pnlCensusArea As Panel
            Dim lvlCurrJobGroupPanel As Panel
            Dim strJobGroup As String
            Dim iTotal As Integer
            Dim iLx As Integer
            'Always display areas before adding additional area. 
            'This is done to avoid messy screen
            btnShowHideAreas_Click(sender, e)
            ' Checked after the expand, because a pending duplicate name makes show/hide return
            ' without doing anything.
            If isOKToGo = True Then
                lvlCurrJobGroupPanel = CType(CType(sender, Windows.Forms.PictureBox).Parent, Panel)
                iTotal = 0
                For iLx = 0 To lvlCurrJobGroupPanel.Controls.Count - 1
                    If lvlCurrJobGroupPanel.Controls.Item(iLx).Name = "pnlCensusArea" Then
                        iTotal = iTotal + 1
                    End If
                Next iLx
                ' With 20 area panels present, the add is refused: a 21st click only shows the
                ' message.
                If iTotal >= 20 Then
                    MsgBox("A job group cannot have more than 20 census areas. You may want to consider combining areas")
                Else
                    pnlCensusArea = AddCensusArea(lvlCurrJobGroupPanel)
                    If Not pnlCensusArea Is Nothing Then
                        Dim TabControlJG As DevComponents.DotNetBar.TabControl = CType(CType(sender, PictureBox).Parent.Parent, DevComponents.DotNetBar.TabControl)
                        Dim i As Integer = 0
                        Dim workRow As DataRow = dt.NewRow
                        maxRowNumber += 1
                        workRow("rowNumber") = maxRowNumber.ToString
                        workRow("JobGroup") = TabControlJG.Text
                        workRow("strArea") = ""
                        workRow("CensusID") = ""
                        For i = 0 To 7
                            workRow(MaleControlsNames(i)) = String.Format("{0:0.0}", 0)
                        Next
                        For i = 0 To 7
                            workRow(FemaleControlsNames(i)) = String.Format("{0:0.0}", 0)
                        Next
                        For i = 0 To 7
                            workRow(TotalControlsNames(i)) = String.Format("{0:0.0}", 0)
                        Next
                        workRow("txt_weight") = String.Format("{0:0.0}", 0)
                        dt.Rows.Add(workRow)
                        ' The panel and its row are linked through the just-incremented
                        ' maxRowNumber.
                        pnlCensusArea.Text = maxRowNumber.ToString
                    End If
                End If
            End If
        Catch ex As Exception
            log.Error("", ex)
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Exception")
        End Try
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Runs when an area name box loses focus. It colors the area's total cell and re-sums the
    ''' weights of every area panel in the segment into lbl_CurWeight. A name that matches another
    ''' area of the same job group, trimmed and case-insensitive, is rejected: the box gets focus
    ''' back, isOKToGo is cleared, and the handler exits before anything reaches dt. Otherwise the
    ''' form is marked changed and the name is written into the dt row whose rowNumber equals the
    ''' panel's Text. Exceptions are only logged.
    ''' </summary>
    Private Sub LeaveCensusAreaTextbox(ByVal sender As Object, ByVal e As EventArgs)
        log.Debug(">>")
        Dim j, iTopJobGroup As Integer
        Dim ocCurrJobGroup, cCensusArea As Control
        Dim txtCensusArea As TextBox
        Dim cCurWeight As Control
        Dim FloTotalCurWeight As Single
        Dim ocCurrTxtWeigth As Control
        Try
            ' The sender sits in its area panel, which sits in the tab panel. ocCurrJobGroup is
            ' therefore the tab panel holding all sibling areas and lbl_CurWeight.
            ocCurrJobGroup = CType(sender, Control).Parent.Parent
            txtCensusArea = sender
            ' Collapses the selection to the start of the box. The call is late-bound on Object.
            sender.select(0, 0)
            ' Show the total in red when it is not close to 100%
            Dim TotalPenddingShow As Control = GetControlByName(txtCensusArea.Parent.Controls, TotalControlsNames(0))
            ' A blank name leaves the total cell at the control color. Otherwise the ±2 rule
            ' applies, e.g. a total of 103.0 is red and 101.5 is not.
            If txtCensusArea.Text.Trim <> "" And Math.Abs(Single.Parse(TotalPenddingShow.Text) - 100) > 2 And Single.Parse(TotalPenddingShow.Text) <> 0.0R Then
                TotalPenddingShow.BackColor = Color.Red
            Else
                TotalPenddingShow.BackColor = SystemColors.Control
            End If


            ' Recalculating the current weight of the job group
            cCurWeight = GetControlByName(ocCurrJobGroup.Controls, "lbl_CurWeight")
            FloTotalCurWeight = 0
            ocCurrTxtWeigth = Nothing
            iTopJobGroup = ocCurrJobGroup.Controls.Count - 1
            ' Every other area panel's name is compared with this one. Blank names are never
            ' flagged, so several empty new areas can coexist.
            For j = 0 To ocCurrJobGroup.Controls.Count - 1
                If CType(ocCurrJobGroup.Controls(j).Name, String) = "pnlCensusArea" Then
                    cCensusArea = GetControlByName(ocCurrJobGroup.Controls.Item(j).Controls, "txtCensusArea")
                    If Not cCensusArea Is Nothing Then
                        If (Not cCensusArea Is sender) Then
                            If txtCensusArea.Text.Trim <> "" Then
                                ' For example, "North area" and " north AREA" count as the same
                                ' name once trimmed and upper-cased.
                                If CType(cCensusArea, TextBox).Text.Trim.ToUpper = txtCensusArea.Text.Trim.ToUpper Then
                                    txtCensusArea.Focus()
                                    txtCensusArea.SelectAll()
                                    ' Exit Sub skips the isOKToGo reset at the end. Show, add and
                                    ' the save picture box stay blocked until this box is left
                                    ' again with a unique name.
                                    isOKToGo = False
                                    MsgBox("A record with this area and job group is already present")
                                    Exit Sub
                                End If
                            End If

                        End If
                    End If
                    ' The weights of all areas, including this one and any unnamed ones, are
                    ' parsed from their textboxes. A non-numeric weight throws here, and the
                    ' exception is only logged.
                    ocCurrTxtWeigth = GetControlByName(ocCurrJobGroup.Controls.Item(j).Controls, "txt_weight")
                    FloTotalCurWeight += Single.Parse(ocCurrTxtWeigth.Text)
                End If
            Next
            cCurWeight.Text = String.Format("{0:0.0}", FloTotalCurWeight)
            ' Seting the back color if doesn't get 100%
            If (cCurWeight.Text <> 100) And (cCurWeight.Text <> 0) Then
                cCurWeight.BackColor = Color.Red
            Else
                cCurWeight.BackColor = Control.DefaultBackColor
            End If

            ' The name is stored as typed, not trimmed; SaveCensusData_DataSet trims it when
            ' writing.
            Check_DataChanged = True
            Dim workRow As DataRow
            For Each workRow In dt.Rows
                If workRow("rowNumber").ToString = CType(sender, TextBox).Parent.Text Then
                    workRow("strArea") = CType(sender, TextBox).Text
                End If
            Next
            isOKToGo = True
        Catch ex As Exception
            log.Error("", ex)
        End Try
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Runs when a weight box loses focus. A blank box becomes "0.0", while non-numeric text gets
    ''' focus back with a message and is not stored. When the area has a name, the weights of all
    ''' areas in the segment are re-summed into lbl_CurWeight and this box is reformatted to one
    ''' decimal. The text is then written into the dt row matched by rowNumber. Exceptions are only
    ''' logged.
    ''' </summary>
    Private Sub LeaveWeightTextbox(ByVal sender As Object, ByVal e As EventArgs)
        log.Debug(">>")
        Dim txtCurrWeight As TextBox
        Dim ocCurrJobGroup, ocCurrTxtArea As Control
        Dim txt_weight As TextBox
        Dim FloTotalCurWeight, FloCurrValue As Single
        Dim ocCurrTxtWeigth, cCensusArea As Control
        Dim i As Integer
        Try
            txtCurrWeight = sender
            ' The weight box's parent is the area panel, and its grandparent is the tab panel that
            ' holds lbl_CurWeight.
            ocCurrJobGroup = txtCurrWeight.Parent.Parent
            cCensusArea = GetControlByName(ocCurrJobGroup.Controls, "lbl_CurWeight")
            ' The form is marked changed even when the input is rejected below.
            Check_DataChanged = True

            If cCensusArea Is Nothing Then
                Exit Sub
            End If
            If txtCurrWeight.Text.Trim.Length = 0 Then
                txtCurrWeight.Text = String.Format("{0:0.0}", 0)
            ElseIf Not IsNumeric(txtCurrWeight.Text.Trim) Then
                txtCurrWeight.Focus()
                txtCurrWeight.SelectAll()
                MsgBox("The weight field must have a numeric value")
                Exit Sub
            End If
            ' Check if the current panel area contains records
            ocCurrTxtArea = GetControlByName(txtCurrWeight.Parent.Controls, "txtCensusArea")
            ' An unnamed area skips the re-sum and the reformatting, so typing "33" there stores
            ' "33" in dt rather than "33.0".
            Dim isContainRecords As Boolean = ocCurrTxtArea.Text.Trim <> ""
            If isContainRecords = True Then
                FloTotalCurWeight = 0
                For i = 0 To ocCurrJobGroup.Controls.Count - 1
                    If CType(ocCurrJobGroup.Controls(i).Name, String) = "pnlCensusArea" Then
                        txt_weight = CType(GetControlByName(ocCurrJobGroup.Controls(i).Controls, "txt_weight"), TextBox)
                        If Not txtCurrWeight Is Nothing Then
                            ' Each area's weight is parsed and added. Weights of 50, 30 and 20 sum
                            ' to 100.0 and keep the default color, while 50 and 30 give 80.0 and
                            ' turn the label red.
                            FloCurrValue = Single.Parse(txt_weight.Text.Trim)
                            FloTotalCurWeight += FloCurrValue
                            If txt_weight Is sender Then
                                ' Only the box being left is rewritten, e.g. "33" becomes "33.0",
                                ' before it is copied to dt below.
                                txt_weight.Text = String.Format("{0:0.0}", FloCurrValue)
                            End If
                        End If
                    End If
                Next
                cCensusArea.Text = String.Format("{0:0.0}", FloTotalCurWeight)
                If (cCensusArea.Text <> 100) And (cCensusArea.Text <> 0) Then
                    cCensusArea.BackColor = Color.Red
                Else
                    cCensusArea.BackColor = Control.DefaultBackColor
                End If
            End If
            Dim workRow As DataRow
            For Each workRow In dt.Rows
                If workRow("rowNumber").ToString = CType(sender, TextBox).Parent.Text Then
                    workRow("txt_weight") = CType(sender, TextBox).Text
                End If
            Next
        Catch ex As Exception
            log.Error("", ex)
        End Try
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Runs when a race cell of either sex loses focus. After normalizing the input, it recomputes
    ''' that sex's total (the sum of its six race cells) and minority (the total minus White). It
    ''' then updates the combined cell for this race and the combined total and minority in the
    ''' bottom row. Finally it copies all 24 cells of the panel into the matching dt row. The other
    ''' combined race cells are left as they are, and exceptions are only logged.
    ''' </summary>
    Private Sub LeaveRaceTextbox(ByVal sender As Object, ByVal e As EventArgs)
        log.Debug(">>")
        Dim txtCurrRace As TextBox
        Dim MalePosGroup, FemalePosGroup As Byte
        Dim ListMaleControlsNames(), ListFemaleControlsNames() As String
        Dim FemalePos As Byte
        Dim cCurrRace As Control
        Dim FloTempSum, FloTotalMinusMainCensus, FloTempMaleTotal As Single
        Dim j As Integer
        Dim cCensusArea As Control

        Try
            Dim cCurrCountText As Control

            txtCurrRace = sender
            ' The two name lists are oriented around the sender. ListMaleControlsNames holds the
            ' sender's own sex and ListFemaleControlsNames the other sex, so for a txtF box the
            ' lists are swapped and the rest of the method works unchanged.
            If txtCurrRace.Name.StartsWith("txtM") Then
                ListMaleControlsNames = MaleControlsNames
                ListFemaleControlsNames = FemaleControlsNames
            Else
                If txtCurrRace.Name.StartsWith("txtF") Then
                    ListMaleControlsNames = FemaleControlsNames
                    ListFemaleControlsNames = MaleControlsNames
                End If
            End If
            ' Finds the sender's column among slots 2 to 7. FemalePos is that column index, used
            ' both for the other sex's cell and for the total cell of the same race.
            MalePosGroup = 2
            Do While MalePosGroup <= 7
                If ListMaleControlsNames(MalePosGroup) = txtCurrRace.Name Then
                    FemalePos = MalePosGroup
                    Exit Do
                End If
                MalePosGroup += CByte(1)
            Loop
            ' Empty input becomes "0.0".
            If txtCurrRace.Text.Trim.Length = 0 Then
                txtCurrRace.Text = String.Format("{0:0.0}", 0)
            Else
                ' The group separator is turned into the decimal separator. Under a culture with
                ' ',' for grouping and '.' for decimals, "12,5" is therefore read as 12.5.
                txtCurrRace.Text = txtCurrRace.Text.Trim.Replace(System.Globalization.NumberFormatInfo.CurrentInfo.NumberGroupSeparator, System.Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator)
                If Not IsNumeric(txtCurrRace.Text.Trim) Then
                    txtCurrRace.Focus()
                    txtCurrRace.SelectAll()
                    ' The message names the column by its header text, e.g. column 3 gives "The
                    ' Hisp. field must have a numeric value". The box keeps focus, and nothing is
                    ' recomputed or stored.
                    MsgBox("The " & HeaderControlsText(FemalePos) & " field must have a numeric value")
                    Exit Sub
                Else
                    txtCurrRace.Text = String.Format("{0:0.0}", Single.Parse(txtCurrRace.Text))
                End If
            End If
            'Calculating minority value for Male
            FloTotalMinusMainCensus = 0.0
            ' Sums slots 2 to 7 of the sender's sex. For example, Black 5, Hisp. 3, Am/In 1, Asian
            ' 2, White 35 and Other 4 give a total of 50.0.
            MalePosGroup = 2
            Do While MalePosGroup <= 7
                cCensusArea = GetControlByName(txtCurrRace.Parent.Controls, ListMaleControlsNames(MalePosGroup))
                If Not cCensusArea Is Nothing Then
                    FloTempSum = Single.Parse(cCensusArea.Text.Trim)
                    FloTotalMinusMainCensus += FloTempSum
                End If
                MalePosGroup += CByte(1)
            Loop
            'Getting the actual values of TOTAL and MINORITY for differents sex
            cCensusArea = GetControlByName(txtCurrRace.Parent.Controls, ListMaleControlsNames(0))
            If Not cCensusArea Is Nothing Then
                cCensusArea.Text = String.Format("{0:0.0}", FloTotalMinusMainCensus)
            End If
            ' Keep the total of this sex
            FloTempMaleTotal = FloTotalMinusMainCensus

            ' Minority is the total less the White cell (slot 6); with the numbers above, 50 - 35
            ' = 15.0.
            cCensusArea = GetControlByName(txtCurrRace.Parent.Controls, ListMaleControlsNames(6))
            If Not cCensusArea Is Nothing Then
                FloTotalMinusMainCensus -= Single.Parse(cCensusArea.Text.Trim)
            End If

            cCensusArea = GetControlByName(txtCurrRace.Parent.Controls, ListMaleControlsNames(1))
            If Not cCensusArea Is Nothing Then
                cCensusArea.Text = String.Format("{0:0.0}", FloTotalMinusMainCensus)
            End If
            ' Getting the actual values of TOTAL AND MINORITY OF FEMALE
            cCensusArea = GetControlByName(txtCurrRace.Parent.Controls, ListFemaleControlsNames(FemalePos))
            ' The combined cell for this race adds the sender's value to the other sex's cell in
            ' the same column. For example, male Black 5 plus female Black 6 shows 11.0 in the
            ' total row.
            If Not cCensusArea Is Nothing Then
                FloTotalMinusMainCensus = Single.Parse(txtCurrRace.Text.Trim) + Single.Parse(cCensusArea.Text.Trim)
            End If
            cCensusArea = GetControlByName(txtCurrRace.Parent.Controls, TotalControlsNames(FemalePos))
            If Not cCensusArea Is Nothing Then
                cCensusArea.Text = String.Format("{0:0.0}", FloTotalMinusMainCensus)
            End If
            ' Processing to the sum of the Female and Male values
            cCensusArea = GetControlByName(txtCurrRace.Parent.Controls, ListFemaleControlsNames(0))
            ' The grand total adds this sex's fresh total to the other sex's total label as last
            ' computed. 50 + 48 = 98.0 is within 2 of 100 and keeps the default color, 50 + 47 =
            ' 97.0 turns red, and 0 stays default.
            If Not cCensusArea Is Nothing Then
                FloTempMaleTotal += Single.Parse(cCensusArea.Text.Trim)
            End If
            cCensusArea = GetControlByName(txtCurrRace.Parent.Controls, TotalControlsNames(0))
            If Not cCensusArea Is Nothing Then
                cCensusArea.Text = String.Format("{0:0.0}", FloTempMaleTotal)
                ' Check if the total is at 100%
                If (Math.Abs(FloTempMaleTotal - 100) > 2) And (FloTempMaleTotal <> 0.0R) Then
                    cCensusArea.BackColor = Color.Red
                Else
                    cCensusArea.BackColor = Control.DefaultBackColor
                End If
            End If
            ' Total of the minority values of male and female
            cCensusArea = GetControlByName(txtCurrRace.Parent.Controls, MaleControlsNames(1))
            ' The combined minority adds the male and female minority labels. Order does not
            ' matter for a sum, so the fixed male and female lists are used.
            FloTempMaleTotal = Single.Parse(cCensusArea.Text.Trim)
            cCensusArea = GetControlByName(txtCurrRace.Parent.Controls, FemaleControlsNames(1))
            FloTempMaleTotal += Single.Parse(cCensusArea.Text.Trim)
            cCensusArea = GetControlByName(txtCurrRace.Parent.Controls, TotalControlsNames(1))
            cCensusArea.Text = String.Format("{0:0.0}", FloTempMaleTotal)
            '-----------------------
            'The data rows keep the values of the controls when leaving the RACE textbox
            Dim cCurrControlCensusArea As Control
            j = 0
            ' Each cell is copied by control name, which equals the dt column name. The row is
            ' found again for each of the 24 cells by comparing rowNumber with the panel's Text.
            Check_DataChanged = True

            For j = 0 To 7
                cCurrControlCensusArea = GetControlByName(txtCurrRace.Parent.Controls, MaleControlsNames(j))
                For Each workRow As DataRow In dt.Rows
                    If workRow("rowNumber").ToString = CType(sender, TextBox).Parent.Text Then
                        workRow(cCurrControlCensusArea.Name) = cCurrControlCensusArea.Text
                    End If
                Next
            Next
            ' The same for female
            For j = 0 To 7
                cCurrControlCensusArea = GetControlByName(txtCurrRace.Parent.Controls, FemaleControlsNames(j))
                For Each workRow As DataRow In dt.Rows
                    If workRow("rowNumber").ToString = CType(sender, TextBox).Parent.Text Then
                        workRow(cCurrControlCensusArea.Name) = cCurrControlCensusArea.Text
                    End If
                Next
            Next
            ' for total
            For j = 0 To 7
                cCurrControlCensusArea = GetControlByName(txtCurrRace.Parent.Controls, TotalControlsNames(j))
                For Each workRow As DataRow In dt.Rows
                    If workRow("rowNumber").ToString = CType(sender, TextBox).Parent.Text Then
                        workRow(cCurrControlCensusArea.Name) = cCurrControlCensusArea.Text
                    End If
                Next
            Next


        Catch ex As Exception
            log.Error("", ex)

        End Try
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Walks dt once, in row order. A blank area name asks whether to ignore it, and No aborts. A
    ''' row with no CensusID is inserted under the next free ID, and any other row is updated in
    ''' place with its area history replaced. Each saved row writes three data rows (M, F, T) and
    ''' one history record, then advances the progress bar. Rows already written stay written if the
    ''' user stops or declines partway through.
    ''' </summary>
    Private Sub SaveCensusData_DataSet()
        log.Debug(">>")
        Dim pnlCurrJobGroup As Panel
        ' New IDs start one above the current maximum and rise by one per inserted area. With a
        ' maximum of 41, the first two new areas get 42 and 43.
        Dim censusID As Integer = AAPFunctions.GetMaxCensusID + 1
        ' aCensus layout for each data row: 0 is the CensusID, 1 the sex letter, 2 to 9 the eight
        ' cells of that sex, and 10 the weight. The array is reused for M, F and T and across
        ' rows, with each slot overwritten.
        Dim aCensus(10) As String
        ' CensusHistory layout for each area: 0 is the job group, 1 holds "M" and 2 to 9 the male
        ' cells, 10 holds "F" and 11 to 18 the female cells, 19 holds "T" and 20 to 27 the total
        ' cells, 28 is the area name and 29 the weight. Single quotes in the job group and area
        ' are doubled.
        Dim CensusHistory(30) As String
        Dim i As Integer
        Dim bIsExternalDBBlank As Boolean = False
        Dim bIsCensusAreaAdded As Boolean = False
        Dim isDifferent As Boolean = False
        ' This runs on the worker thread started by SaveData and hands the progress form to the
        ' UI thread through Invoke.
        Me.Invoke(Sub() frmSaveProgress.pbImportProgress.Minimum = 0)
        ' The progress maximum is the full row count, blank rows included, since every row that is
        ' not aborted calls PerformStep.
        Me.Invoke(Sub() frmSaveProgress.pbImportProgress.Maximum = dt.Rows.Count)
        Me.Invoke(Sub() frmSaveProgress.pbImportProgress.Step = 1)
        For Each workRow As DataRow In dt.Rows
            ' Stopped is checked once per row, so a stop takes effect between rows.
            If frmSaveProgress.Stopped Then
                Me.Invoke(Sub() MsgBox("The saving process has been aborted"))
                Me.Invoke(Sub() frmSaveProgress.Close())
                Exit Sub
            End If
            'First we need to find the current item
            If workRow("strArea").ToString.Trim = "" Then
                ' The question is asked for every blank row. Answering Yes skips only that row,
                ' which still advances the progress bar.
                If Me.Invoke(Function() MsgBox("The job group panel " & workRow("JobGroup").ToString & " contains one or more empty census areas. Do you wish to ignore them ?", MsgBoxStyle.YesNo, "Message")) = MsgBoxResult.No Then
                    Me.Invoke(Sub() MsgBox("The saving process has been aborted"))
                    Me.Invoke(Sub() frmSaveProgress.Close())
                    Exit Sub
                End If
            Else
                ' An empty CensusID marks an area added in this session and not yet saved.
                If workRow("CensusID").ToString = "" Then

                    ' The data and history rows are written only when the area insert returns
                    ' True. Otherwise the row is left with its CensusID still empty, so the next
                    ' save tries again.
                    If AAPFunctions.InsertCensusInfo(censusID, CStr(workRow("JobGroup").ToString), CStr(workRow("strArea").ToString.Trim), txt_Censource.Text, True) Then
                        CensusHistory(28) = workRow("strArea").ToString.Trim.Replace("'", "''")
                        aCensus(10) = workRow("txt_weight").ToString.Trim
                        CensusHistory(29) = aCensus(10)

                        'Inserting the new record into DB
                        aCensus(0) = censusID
                        aCensus(1) = "M"

                        CensusHistory(0) = workRow("JobGroup").ToString.Trim.Replace("'", "''")
                        CensusHistory(1) = "M"
                        For i = 0 To 7
                            aCensus(2 + i) = workRow(MaleControlsNames(i)).ToString.Trim
                            CensusHistory(2 + i) = workRow(MaleControlsNames(i)).ToString.Trim
                        Next
                        AAPFunctions.InsertCensusData(aCensus)
                        aCensus(1) = "F"
                        CensusHistory(10) = "F"
                        For i = 0 To 7
                            aCensus(2 + i) = workRow(FemaleControlsNames(i)).ToString.Trim
                            CensusHistory(11 + i) = workRow(FemaleControlsNames(i)).ToString.Trim
                        Next
                        AAPFunctions.InsertCensusData(aCensus)
                        aCensus(1) = "T"
                        CensusHistory(19) = "T"
                        For i = 0 To 7
                            aCensus(2 + i) = workRow(TotalControlsNames(i)).ToString.Trim
                            CensusHistory(20 + i) = workRow(TotalControlsNames(i)).ToString.Trim
                        Next
                        AAPFunctions.InsertCensusData(aCensus)
                        'Saving the value of the CensusID temporarly
                        workRow("CensusID") = censusID.ToString
                        ' Writing the new ID back into dt makes a later save in the same session
                        ' update this area instead of inserting it again.
                        censusID += 1
                        AAPFunctions.InsertCensusDataHistory(CensusHistory)
                    End If

                Else
                    ' Record is in database, so we need to update it
                    AAPFunctions.UpdateCensusInfo(CInt(workRow("CensusID").ToString), workRow("JobGroup").ToString, workRow("strArea").ToString.Trim, txt_Censource.Text)
                    Dim DB_CONNECTION As New EVRAZO_CONNECTION.DB_CONNECTION(Frm_MDI.DB_LOCATION)
                    ' HistoryCensusArea entries for this job group and area are deleted
                    ' case-insensitively, then one fresh entry is inserted, so the pair appears
                    ' once afterwards. Quotes are doubled inside the SQL literals.
                    DB_CONNECTION.command_text("DELETE FROM HistoryCensusArea where UCase(JGCode)='" & workRow("JobGroup").ToString.Replace("'", "''").ToUpper & "' and UCase(CensusArea)='" & workRow("strArea").ToString.Trim.Replace("'", "''").ToUpper & "'", True)
                    DB_CONNECTION.execute_non_query()
                    DB_CONNECTION.command_text("INSERT INTO HistoryCensusArea (JGCode, CensusArea) VALUES('" & Replace(workRow("JobGroup").ToString, "'", "''") & "', '" & Replace(workRow("strArea").ToString.Trim, "'", "''") & "');", True)
                    DB_CONNECTION.execute_non_query()
                    CensusHistory(28) = workRow("strArea").ToString.Trim.Replace("'", "''")
                    aCensus(10) = workRow("txt_weight").ToString.Trim
                    CensusHistory(29) = aCensus(10)
                    aCensus(0) = workRow("CensusID").ToString
                    aCensus(1) = "M"
                    CensusHistory(0) = workRow("JobGroup").ToString.Trim.Replace("'", "''")
                    CensusHistory(1) = "M"
                    For i = 0 To 7
                        aCensus(2 + i) = workRow(MaleControlsNames(i)).ToString.Trim
                        CensusHistory(2 + i) = workRow(MaleControlsNames(i)).ToString.Trim
                    Next
                    ' Each sex row is updated with False as the second argument.
                    AAPFunctions.UpdateCensusData(aCensus, False)
                    aCensus(1) = "F"
                    CensusHistory(10) = "F"
                    For i = 0 To 7
                        aCensus(2 + i) = workRow(FemaleControlsNames(i)).ToString.Trim
                        CensusHistory(11 + i) = workRow(FemaleControlsNames(i)).ToString.Trim
                    Next
                    AAPFunctions.UpdateCensusData(aCensus, False)
                    aCensus(1) = "T"
                    CensusHistory(19) = "T"
                    For i = 0 To 7
                        aCensus(2 + i) = workRow(TotalControlsNames(i)).ToString.Trim
                        CensusHistory(20 + i) = workRow(TotalControlsNames(i)).ToString.Trim
                    Next
                    AAPFunctions.UpdateCensusData(aCensus, False)
                    AAPFunctions.InsertCensusDataHistory(CensusHistory)
                End If
            End If
            ' Progress steps after each handled row, marshalled through Invoke like every control
            ' access in this method.
            Me.Invoke(Sub() frmSaveProgress.pbImportProgress.PerformStep())
        Next
        ' Closing the progress form ends its ShowDialog in SaveData, which then continues on the
        ' UI thread.
        Me.Invoke(Sub() MsgBox("Your work has been saved."))
        Me.Invoke(Sub() frmSaveProgress.Close())
        log.Debug("<<")
    End Sub

    Private Sub ValidateControls()

    End Sub
#Region "Event listener"
    ''' <summary>
    ''' Dispatches toolbar items by name: import, close, report and save. Import opens a modal
    ''' dialog with the current census source. When the dialog reports success, this form is
    ''' replaced by a fresh instance whose Load reads everything again.
    ''' </summary>
    Private Sub DotNetBarManager1_ItemClick(ByVal sender As Object, ByVal e As System.EventArgs)
        log.Debug(">>")
        Try
            Dim item As DevComponents.DotNetBar.BaseItem
            item = CType(sender, DevComponents.DotNetBar.BaseItem)
            If item.Name = "btn_Import" Then
                Dim import As New frmImportCensus
                import.Owner = Me
                import.strCensusSource = Me.txt_Censource.Text
                import.ShowDialog()
                If import.bImported = True Then
                    Dim CensusDB As New Frm_CensusDatabase
                    CensusDB.MdiParent = Me.MdiParent
                    Me.Close()
                    CensusDB.Show()
                End If
            ElseIf item.Name = "btn_Close" Then
                Me.Close()
            ElseIf item.Name = "btn_Report" Then
                ' The report form opens only if images\blank.gif exists under the startup folder.
                If File.Exists(Application.StartupPath + "\\images\\blank.gif") = True Then
                    Dim census_db_report As New Frm_Report_CensusDatabase
                    census_db_report.MdiParent = Me.MdiParent
                    census_db_report.Show()
                Else
                    MsgBox("File '" & Application.StartupPath + "\images\blank.gif' does not exist at its original location. Please restart application.")
                End If
            ElseIf item.Name = "btn_Save" Then
                SaveData()

            End If
        Catch ex As Exception
            log.Error("", ex)
            ' Exceptions are logged, but a message appears only when the helper classifies the
            ' text as a report-engine error.
            If AAP_Functions.CrystalReportesEngineMessageError(ex.Message) Then
                MsgBox(AAP_Functions.PleaseInstallTheCrystalReports)
            End If
        End Try
        log.Debug("<<")
    End Sub

#End Region

    ''' <summary>
    ''' Runs SaveCensusData_DataSet on a new thread and blocks the UI in the modal progress dialog
    ''' until the worker closes it. Afterwards the census source is stored if it is not blank.
    ''' Check_DataChanged is then cleared, whether the worker finished or stopped.
    ''' </summary>
    Private Sub SaveData()
        log.Debug(">>")
        Try
            ' The worker thread hands the progress bar and the dialog's Close to the UI thread. The
            ' check is turned back on after the dialog returns.
            Control.CheckForIllegalCrossThreadCalls = False
            frmSaveProgress = New frmImportProgress1
            frmSaveProgress.Text = "Save Progress"
            ' The thread starts before ShowDialog. The worker's Invoke calls are served once the
            ' dialog's message loop runs on the UI thread.
            Dim tSave As New System.Threading.Thread(AddressOf SaveCensusData_DataSet)
            tSave.Start()
            frmSaveProgress.ShowDialog()
            ' The dialog is disposed and the field cleared once the dialog returns; by then the
            ' worker has closed it.
            frmSaveProgress.Dispose()
            frmSaveProgress = Nothing
            If Me.txt_Censource.Text.Trim.Length > 0 Then
                AAPFunctions.Insert_Update_Census_Source_Data(Me.txt_Censource.Text)
            End If
            Check_DataChanged = False
            Control.CheckForIllegalCrossThreadCalls = True
        Catch ex As Exception
            log.Error("", ex)
            MsgBox(ex.Message)
        End Try
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' This removes all areas of the current tab (Job Group)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub RemoveAllAreasFromJobGroup(ByVal sender As Object, ByVal e As System.EventArgs)
        ' After confirmation, removes every dt row of the clicked job group and deletes its areas
        ' through AAPFunctions. It also deletes its rows from both history tables. Then all area
        ' panels of the segment are removed, the segment shrinks, later segments move up, and
        ' lbl_CurWeight is reset to 0.0.
        log.Debug(">>")
        Dim TabControlJG As DevComponents.DotNetBar.TabControl
        Dim pnlMainJobGroup As Control
        Dim heightRemove As Integer
        Dim i As Integer
        Dim cCurrControlJG As Control
        Try
            ''deleting all records of matching job group
            If MsgBox("Are you sure you want to remove from database all areas from this job group ?", MsgBoxStyle.YesNo, "Confirm") = MsgBoxResult.Yes Then
                TabControlJG = CType(CType(sender, Windows.Forms.PictureBox).Parent.Parent, DevComponents.DotNetBar.TabControl)
                pnlMainJobGroup = CType(sender, Windows.Forms.PictureBox).Parent
                heightRemove = 0
                Dim rows() As DataRow
                ' Select takes a filter expression, so quotes in the code are doubled. It returns
                ' a separate array, which lets the loop remove rows from dt while iterating.
                rows = dt.Select("JobGroup = '" & TabControlJG.Text.Replace("'", "''") & "'")
                If Not rows Is Nothing Then
                    For Each r As DataRow In rows
                        dt.Rows.Remove(r)
                    Next
                End If
                AAPFunctions.RemoveAllAreasFromJobGroup(TabControlJG.Text)
                Dim DB_CONNECTION As New EVRAZO_CONNECTION.DB_CONNECTION(Frm_MDI.DB_LOCATION)
                ' The history deletes match the job-group code case-insensitively, through UCase
                ' on the column and an upper-cased literal.
                DB_CONNECTION.command_text("DELETE FROM HistoryCensusArea where UCase(JGCode)='" & TabControlJG.Text.Replace("'", "''").ToUpper & "'", True)
                DB_CONNECTION.execute_non_query()

                DB_CONNECTION.command_text("DELETE FROM tblCensusDataHistory where UCase(JGCode)='" & TabControlJG.Text.Replace("'", "''").ToUpper & "'", True)
                DB_CONNECTION.execute_non_query()
                DB_CONNECTION = Nothing
                'Calculating the numbers of controls we need to remove
                For i = pnlMainJobGroup.Controls.Count - 1 To 0 Step -1
                    ' Walks backwards so removals do not skip panels. Only pnlCensusArea children
                    ' are removed; the buttons and labels stay.
                    cCurrControlJG = pnlMainJobGroup.Controls(i)
                    If cCurrControlJG.Name = "pnlCensusArea" Then
                        pnlMainJobGroup.Controls.Remove(cCurrControlJG)
                        heightRemove += cCurrControlJG.Height
                    End If
                Next
                pnlMainJobGroup.Height -= heightRemove
                TabControlJG.Height -= heightRemove
                'Calculating the numbers of controls we need to move
                For i = 0 To pnlMain.Controls.Count - 1
                    cCurrControlJG = pnlMain.Controls(i)
                    'Finding out the position of the current Job Group segment
                    If cCurrControlJG.Top > TabControlJG.Top Then
                        cCurrControlJG.Top -= heightRemove
                    End If
                Next
                cCurrControlJG = GetControlByName(pnlMainJobGroup.Controls, "lbl_CurWeight")
                cCurrControlJG.Text = String.Format("{0:0.0}", 0)
                cCurrControlJG.BackColor = Control.DefaultBackColor
            End If
        Catch ex As Exception
            log.Error("", ex)
            MsgBox(ex.Message)
        End Try
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' After confirmation, removes one area. If the area has a CensusID, its saved records and
    ''' history rows are deleted too. Its dt row and its panel are then removed, and the gap closes
    ''' both inside the segment and below it in pnlMain. When it was the last area, the weight label
    ''' is reset; otherwise the label keeps its previous text.
    ''' </summary>
    Private Sub RemoveAreaFromJobGroup(ByVal sender As Object, ByVal e As EventArgs)
        log.Debug(">>")
        Dim pnlMainJobGroup As Panel
        Dim pnlCurr As Control
        Dim drCurr As DataRow
        Dim cCurrControl, cNextControl As Control
        Dim tabJobGroup As Control
        Dim i As Integer
        Try
            If MsgBox("Are you sure you want to remove this census area ?", MsgBoxStyle.YesNo, "Confirm") = MsgBoxResult.Yes Then
                'First we need to get the correct bounds
                pnlMainJobGroup = CType(sender, Windows.Forms.PictureBox).Parent
                ' The sender is the remove button, so pnlMainJobGroup is its area panel and
                ' tabJobGroup is the segment's TabControl two levels further up.
                tabJobGroup = pnlMainJobGroup.Parent.Parent
                'Removing the Record from the array
                Dim workRow As DataRow
                drCurr = Nothing
                For Each workRow In dt.Rows
                    ' The row is matched by rowNumber against the panel's Text. History rows are
                    ' deleted by the name now in the area textbox, which may differ from the saved
                    ' name if it was edited since.
                    If workRow("rowNumber").ToString = pnlMainJobGroup.Text Then
                        If workRow("CensusID").ToString <> "" Then
                            AAPFunctions.RemoveAreaFromJobGroup(CInt(workRow("CensusID")))
                            cCurrControl = GetControlByName(pnlMainJobGroup.Controls, "txtCensusArea")
                            Dim DB_CONNECTION As New EVRAZO_CONNECTION.DB_CONNECTION(Frm_MDI.DB_LOCATION)
                            DB_CONNECTION.command_text("DELETE FROM HistoryCensusArea where UCase(JGCode)='" & tabJobGroup.Text.Replace("'", "''").ToUpper & "' and UCase(CensusArea)='" & cCurrControl.Text.Trim.Replace("'", "''").ToUpper & "'", True)
                            DB_CONNECTION.execute_non_query()
                            DB_CONNECTION.command_text("DELETE FROM tblCensusDataHistory where UCase(JGCode)='" & tabJobGroup.Text.Replace("'", "''").ToUpper & "' and UCase(CensusArea)='" & cCurrControl.Text.Trim.Replace("'", "''").ToUpper & "'", True)
                            DB_CONNECTION.execute_non_query()
                            DB_CONNECTION = Nothing
                        End If
                        ' The row is remembered and removed after the loop, because removing from
                        ' dt.Rows inside For Each would invalidate the enumeration.
                        drCurr = workRow
                    End If
                Next
                If Not drCurr Is Nothing Then
                    dt.Rows.Remove(drCurr)
                End If
                ' Controls below this panel inside the tab panel move up by its height. Then the
                ' tab panel, the TabControl and the later segments adjust by the same amount.
                For Each cCurrControl In pnlMainJobGroup.Parent.Controls
                    'Finding out the position of the current census area
                    If cCurrControl.Top > pnlMainJobGroup.Top Then
                        cCurrControl.Top -= pnlMainJobGroup.Height
                    End If
                Next
                tabJobGroup.Height -= pnlMainJobGroup.Height
                pnlMainJobGroup.Parent.Height -= pnlMainJobGroup.Height
                'Calculating the numbers of controls we need to move
                For Each cCurrControl In pnlMain.Controls
                    'Finding out the position of the current Job Group segment
                    If cCurrControl.Top > tabJobGroup.Top Then
                        cCurrControl.Top -= pnlMainJobGroup.Height
                    End If
                Next
                ' The tab panel is captured before the removal, because the area panel's Parent is
                ' cleared once it leaves the collection.
                pnlCurr = pnlMainJobGroup.Parent
                'Now remove the current panel
                pnlMainJobGroup.Parent.Controls.Remove(pnlMainJobGroup)
                ' When no area is left, the current weight is reset to zero

                cCurrControl = GetControlByName(pnlCurr.Controls, "pnlCensusArea")
                ' No pnlCensusArea left means the segment is empty, so lbl_CurWeight shows 0.0 in
                ' the default color.
                If cCurrControl Is Nothing Then
                    cCurrControl = GetControlByName(pnlCurr.Controls, "lbl_CurWeight")
                    cCurrControl.Text = String.Format("{0:0.0}", 0)
                    cCurrControl.BackColor = Control.DefaultBackColor
                End If

            End If
        Catch ex As Exception
            log.Error("", ex)
            MsgBox(ex.Message)
        End Try
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Any wheel movement over the form moves focus to pnlMain.
    ''' </summary>
    Private Sub Frm_CensusDatabase_MouseWheel(sender As Object, e As MouseEventArgs) Handles Me.MouseWheel
        pnlMain.Focus()
    End Sub

    ''' <summary>
    ''' Shows guidance for the focused field in Label1, chosen by the control's Name, and refits
    ''' Label1's width. Unlisted names leave the previous text in place.
    ''' </summary>
    Private Sub txt_Enter(sender As Object, e As EventArgs)
        log.Debug(">>")
        Label1.Size = New Size(Me.pnlMain.Location.X, Label1.Size.Height)
        If sender.Name = "txtCensusArea" Then
            Label1.Text = "For EACH job group, ask: When hiring from outside the company for positions in this job group, " & _
                "which counties, metro areas, States, etc. do we seek or reasonably could seek workers to fill these positions."
        ElseIf sender.Name = "txt_weight" Then
            Label1.Text = "If only one external area is identified for the job group, " & _
                "it must be weighted 100%. If more than one external areas are identified, ask: What % of my hires comes from this area? " & _
                " WARNING: The sum of the weights you assign to this job group’s recruitment areas MUST add up to 100%."
        ElseIf sender.Name = "txtMBlackVal" Then
            Label1.Text = "Enter external data for black males."
        ElseIf sender.Name = "txtMHispanicVal" Then
            Label1.Text = "Enter external data for hispanic males."
        ElseIf sender.Name = "txtMAmInVal" Then
            Label1.Text = "Enter external data for the Native American/Alaskan males."
        ElseIf sender.Name = "txtMAsianVal" Then
            Label1.Text = "Enter external data for Asian males."
        ElseIf sender.Name = "txtMWhiteVal" Then
            Label1.Text = "Enter external data for White males."
        ElseIf sender.Name = "txtMOtherVal" Then
            Label1.Text = "Enter external data for all males whose race category is ‘Two or More’ races."

        ElseIf sender.Name = "txtFBlackVal" Then
            Label1.Text = "Enter external data for black females."
        ElseIf sender.Name = "txtFHispanicVal" Then
            Label1.Text = "Enter external data for hispanic females."
        ElseIf sender.Name = "txtFAmInVal" Then
            Label1.Text = "Enter external data for the Native American/Alaskan females."
        ElseIf sender.Name = "txtFAsianVal" Then
            Label1.Text = "Enter external data for Asian females."
        ElseIf sender.Name = "txtFWhiteVal" Then
            Label1.Text = "Enter external data for White females."
        ElseIf sender.Name = "txtFOtherVal" Then
            Label1.Text = "Enter external data for all females whose race category is ‘Two or More’ races."
        Else
            log.Debug("<<")
        End If
    End Sub

    ''' <summary>
    ''' Keeps Label1 as wide as pnlMain's left offset on every resize.
    ''' </summary>
    Private Sub Frm_CensusDatabase_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Me.Label1.Size = New Size(Me.pnlMain.Location.X, Label1.Size.Height)
    End Sub

    Private Sub Pic_Help1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Pic_Help1.Click
        log.Debug(">>")
        Help.ShowHelp(Me, Application.StartupPath.ToString & "\EVRAZO.chm", "Pages\Completing Step 4 (The Census Database).htm")
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' The Enter key moves focus to the next tab stop, wrapping and descending into containers, so
    ''' an area cell's Leave handler runs just as it does with Tab.
    ''' </summary>
    Private Sub txt_KeyDown(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(sender, True, True, True, True)
        End If
    End Sub

    Private Sub txt_Censource_KeyDown(sender As Object, e As KeyEventArgs) Handles txt_Censource.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(sender, True, True, True, True)
        End If
    End Sub
    ''' <summary>
    ''' Any edit of the census source marks the form changed; Load detaches this handler while it
    ''' fills the box.
    ''' </summary>
    Private Sub txt_Censource_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txt_Censource.TextChanged
        Check_DataChanged = True
    End Sub
    Private Sub pictureBoxSave_Click(sender As Object, e As EventArgs) Handles pictureBoxSave.Click
        log.Debug(">>")
        pictureBoxSave.Focus()
        ' A pending duplicate area name blocks this save path.
        If isOKToGo = True Then
            SaveData()
        End If
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' The hover handlers swap each picture button between its two images.
    ''' </summary>
    Private Sub pictureBoxSave_MouseEnter(sender As Object, e As EventArgs) Handles pictureBoxSave.MouseEnter
        log.Debug(">>")
        pictureBoxSave.BackgroundImage = My.Resources.Resources.Save2
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxSave_MouseLeave(sender As Object, e As EventArgs) Handles pictureBoxSave.MouseLeave
        log.Debug(">>")
        pictureBoxSave.BackgroundImage = My.Resources.Resources.Save1
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxImport_Click(sender As Object, e As EventArgs) Handles pictureBoxImport.Click
        log.Debug(">>")
        Dim import As New frmImportCensus
        import.Owner = Me
        import.strCensusSource = Me.txt_Censource.Text
        import.ShowDialog()
        ' bImported is read after Dispose. On success this form is replaced by a fresh instance,
        ' which loads everything again.
        import.Dispose()
        If import.bImported = True Then
            Dim CensusDB As New Frm_CensusDatabase
            CensusDB.MdiParent = Me.MdiParent
            Me.Close()
            CensusDB.Show()
        End If
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxImport_MouseEnter(sender As Object, e As EventArgs) Handles pictureBoxImport.MouseEnter
        log.Debug(">>")
        pictureBoxImport.BackgroundImage = My.Resources.Resources.Import2
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxImport_MouseLeave(sender As Object, e As EventArgs) Handles pictureBoxImport.MouseLeave
        log.Debug(">>")
        pictureBoxImport.BackgroundImage = My.Resources.Resources.Import1
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Opens the report the same way as the toolbar item, but here other exceptions are shown to
    ''' the user and nothing is logged.
    ''' </summary>
    Private Sub pictureBoxViewReport_Click(sender As Object, e As EventArgs) Handles pictureBoxViewReport.Click
        log.Debug(">>")
        Try
            If File.Exists(Application.StartupPath + "\\images\\blank.gif") = True Then
                Dim census_db_report As New Frm_Report_CensusDatabase
                census_db_report.MdiParent = Me.MdiParent
                census_db_report.Show()
            Else
                MsgBox("File '" & Application.StartupPath + "\images\blank.gif' does not exist at its original location. Please restart application.")
            End If
        Catch ex As Exception
            If AAP_Functions.CrystalReportesEngineMessageError(ex.Message) Then
                MsgBox(AAP_Functions.PleaseInstallTheCrystalReports)
            Else
                MsgBox(ex.Message)
            End If
        End Try
        log.Debug("<<")

    End Sub

    Private Sub pictureBoxViewReport_MouseEnter(sender As Object, e As EventArgs) Handles pictureBoxViewReport.MouseEnter
        log.Debug(">>")
        pictureBoxViewReport.BackgroundImage = My.Resources.Resources.ViewReport2
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxViewReport_MouseLeave(sender As Object, e As EventArgs) Handles pictureBoxViewReport.MouseLeave
        log.Debug(">>")
        pictureBoxViewReport.BackgroundImage = My.Resources.Resources.ViewReport1
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Opens the same help topic as Pic_Help1.
    ''' </summary>
    Private Sub pictureBoxInformation_Click(sender As Object, e As EventArgs) Handles pictureBoxInformation.Click
        log.Debug(">>")
        Help.ShowHelp(Me, Application.StartupPath.ToString & "\EVRAZO.chm", "Pages\Completing Step 4 (The Census Database).htm")
        log.Debug("<<")
    End Sub

    Private Sub Frm_CensusDatabase_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Label1.Size = New Size(Me.pnlMain.Location.X, Label1.Size.Height)
    End Sub

    Private Sub PictureBox1_MouseEnter(sender As Object, e As EventArgs) Handles PictureBox1.MouseEnter
        PictureBox1.BackgroundImage = My.Resources.DeleteHistory2
    End Sub

    Private Sub PictureBox1_MouseLeave(sender As Object, e As EventArgs) Handles PictureBox1.MouseLeave
        PictureBox1.BackgroundImage = My.Resources.DeleteHistory1
    End Sub

    ''' <summary>
    ''' After OK, calls AAPFunctions.DeleteTblCensusDataHistory. dt and the panels on screen are
    ''' left unchanged.
    ''' </summary>
    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        log.Debug(">>")
        Dim Result As DialogResult = MessageBox.Show("Are you sure you want to delete all data from your Census Database?", "", MessageBoxButtons.OKCancel)

        If System.Windows.Forms.DialogResult.OK = Result Then
            AAPFunctions.DeleteTblCensusDataHistory()
        End If
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' All twelve step links pass the clicked link to Frm_MDI.GoToStep for navigation.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabelStep12.LinkClicked, LinkLabelStep11.LinkClicked, LinkLabelStep10.LinkClicked, LinkLabelStep9.LinkClicked, LinkLabelStep8.LinkClicked, LinkLabelStep7.LinkClicked, LinkLabelStep6.LinkClicked, LinkLabelStep5.LinkClicked, LinkLabelStep4.LinkClicked, LinkLabelStep3.LinkClicked, LinkLabelStep2.LinkClicked, LinkLabelStep1.LinkClicked
        Frm_MDI.GoToStep(sender)
    End Sub

    ''' <summary>
    ''' The step links and lblGoTo share one Paint handler, which draws their border through
    ''' Frm_MDI.DrawBorder.
    ''' </summary>
    Private Sub LinkLabelStep1_Paint(sender As Object, e As PaintEventArgs) Handles LinkLabelStep12.Paint, LinkLabelStep11.Paint, LinkLabelStep10.Paint, LinkLabelStep9.Paint, LinkLabelStep8.Paint, LinkLabelStep7.Paint, LinkLabelStep6.Paint, LinkLabelStep5.Paint, LinkLabelStep4.Paint, LinkLabelStep3.Paint, LinkLabelStep2.Paint, LinkLabelStep1.Paint, lblGoTo.Paint
        Frm_MDI.DrawBorder(sender, e)
    End Sub
End Class

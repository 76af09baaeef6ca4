' Maintains the table-of-contents descriptions shown in a grid, with one text box for adding,
' editing and deleting them. On load the grid is bound to the first table returned by
' Bind_TOC_Data, and every add, update or delete rebinds it from a fresh query. Clicking a row
' copies its Description into the text box and sets Check_Upd, which turns the next save from an
' add into an update of that row. Toolbar items, picture boxes and the Enter key all lead to the
' same add, update, delete and report paths.
Imports EVRAZO.FUNCTIONS
Imports EVRAZO.MESSAGESTRING
Imports EVRAZO.REGISTRY
Imports log4net
Public Class Frm_Table_Contents
    ''' <summary>
    ''' Message lookup used only to show the TOC_RECORD_PRESENT text when an add is refused.
    ''' </summary>
    Dim cls_Message As AAP_MSGSTRING = New AAP_MSGSTRING
    ''' <summary>
    ''' True after a grid row click, and it makes save update that row instead of adding. Both save
    ''' paths reset it after an update, and both delete paths reset it whether or not the delete was
    ''' confirmed.
    ''' </summary>
    Dim Check_Upd As Boolean
    ''' <summary>
    ''' Takes the period and database location from Frm_MDI when this form instance is created, so
    ''' every data call here works against those values.
    ''' </summary>
    Dim AAPFunctions As AAP_Functions = New AAP_Functions(Frm_MDI.Period_id, Frm_MDI.DB_LOCATION)
    ''' <summary>
    ''' Logger named after this form's type; the "&gt;&gt;" and "&lt;&lt;" debug lines mark handler
    ''' entry and exit.
    ''' </summary>
    Private log As ILog = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    Private Sub Frm_Table_Contents_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        log4net.Config.XmlConfigurator.Configure()
        log.Debug(">>")
        Me.WindowState = FormWindowState.Maximized
        ' Only the picture box is disabled here when the renewal status is set.
        If AAP_Registry.RenewStatus = True Then
            pictureBoxViewReport.Enabled = False
        End If
        lbl_AAPName.Text = AAPFunctions.Get_AAPName()
        ' Runs before Bind_TOC_Data, so whatever it writes for the period is already in place when
        ' the grid query runs.
        AAPFunctions._Check_Insert_Period_ID()
        grid_TOC.Refresh()
        grid_TOC.DataSource = AAPFunctions.Bind_TOC_Data().Tables(0)
        ' These column names must match the columns of the table returned by Bind_TOC_Data.
        grid_TOC.Columns("ContentID").Width = 40
        grid_TOC.Columns("Description").Width = 500
        grid_TOC.Columns("Description_File").Visible = False
        grid_TOC.Columns("PeriodID").Visible = False
        ' Leaves no cell selected, so nothing looks chosen while Check_Upd is still False and the
        ' first save adds.
        grid_TOC.CurrentCell.Selected = False

        grid_TOC.Invalidate()

        ' A background thread that cannot keep the process alive; it repaints the grid shortly
        ' after the form has finished loading.
        Dim MyThread As System.Threading.Thread
        MyThread = New System.Threading.Thread(AddressOf ThreadTask)
        MyThread.IsBackground = True
        MyThread.Start()
        log.Debug("<<")
    End Sub

    Private Sub ThreadTask()
        System.Threading.Thread.Sleep(100)
        ' BeginInvoke needs a window handle, so the check stops it from being called before the
        ' handle exists; the repaint itself runs on the UI thread.
        If Me.IsHandleCreated Then Me.BeginInvoke(Sub() grid_TOC.Invalidate())
    End Sub

    ''' <summary>
    ''' Copies the Description of the given row into the text box. The index is the grid's row, so it
    ''' is read through the table's view, which the grid sorts. The variable refers to the bound
    ''' table itself, not a copy. An empty table leaves the text box unchanged.
    ''' </summary>
    Public Function LoadVal(ByVal rowindex As Integer, ByVal table As DataTable)
        log.Debug(">>")
        Dim duplicatedatatable As New DataTable
        duplicatedatatable = table

        If duplicatedatatable.Rows.Count > 0 Then
            Dim DRow As DataRow
            DRow = duplicatedatatable.DefaultView(rowindex).Row
            txt_toc.Text = DRow.Item("Description")
        End If
        grid_TOC.Invalidate()
        log.Debug("<<")
    End Function

    Private Sub grid_TOC_MouseUp(sender As Object, e As MouseEventArgs) Handles grid_TOC.MouseUp
        log.Debug(">>")
        ' The row index goes through LoadVal to the bound table, and Check_Upd is set so the next
        ' save updates this row.
        If grid_TOC.CurrentRow.Index <> -1 Then
            Me.LoadVal(grid_TOC.CurrentRow.Index, grid_TOC.DataSource)
            Check_Upd = True
        End If
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Proceeds only when a row has been clicked (Check_Upd True) and the text box is not empty.
    ''' The first cell of the current row is the key passed for deletion. The grid is then rebound
    ''' and the text box cleared.
    ''' </summary>
    Public Function Delete_TOC_Content()
        log.Debug(">>")
        If txt_toc.Text.Length <> 0 And Check_Upd Then
            If MsgBox("Are you sure you want to delete this record?", MsgBoxStyle.OkCancel, "EVRAZO") = MsgBoxResult.Ok Then
                If grid_TOC.CurrentRow.Index <> -1 Then
                    ' The key is read by column position 0, not by name, so it depends on the
                    ' order of columns in the bound table.
                    AAPFunctions.Delete_TOC_Description(grid_TOC.Item(0, grid_TOC.CurrentRow.Index).Value)
                    grid_TOC.Refresh()
                    ' Replacing DataSource raises DataBindingComplete, which clears the grid
                    ' selection.
                    grid_TOC.DataSource = AAPFunctions.Bind_TOC_Data().Tables(0)
                    txt_toc.Clear()
                End If
            End If
        Else
            MsgBox("Select content which you want to delete!")
        End If
        log.Debug("<<")
    End Function
    ''' <summary>
    ''' Writes the text box to the row whose first cell is current. Both callers in this form reach
    ''' it only when Check_Upd is True, so that row is the one clicked before editing.
    ''' </summary>
    Public Function Update_Toc_Content()
        log.Debug(">>")
        If txt_toc.Text.Length <> 0 Then
            AAPFunctions.Update_Toc_Description(txt_toc.Text, grid_TOC.Item(0, grid_TOC.CurrentRow.Index).Value)
            grid_TOC.Refresh()
            grid_TOC.DataSource = AAPFunctions.Bind_TOC_Data().Tables(0)
        Else
            MsgBox("Select content which you want to update!")
        End If
        log.Debug("<<")
    End Function
    ''' <summary>
    ''' A True result from _Check_Description allows the insert, and False shows the duplicate
    ''' message instead. The grid is rebound in every branch, even when the text box was empty.
    ''' </summary>
    Public Function Add_Toc_Content()
        log.Debug(">>")
        If txt_toc.Text.Length <> 0 Then
            If AAPFunctions._Check_Description(txt_toc.Text) = True Then
                AAPFunctions.Add_Toc_Description(txt_toc.Text)
                MsgBox("Your data has been successfully saved.", 64, "EVRAZO")
            Else
                MessageBox.Show(cls_Message.Message("TOC_RECORD_PRESENT"))
            End If
        Else
            MsgBox("Please type content in textbox which you want to add")
        End If
        grid_TOC.Refresh()
        grid_TOC.DataSource = AAPFunctions.Bind_TOC_Data().Tables(0)
        log.Debug("<<")
    End Function

    ''' <summary>
    ''' Dispatches on the clicked item's Name, and names not listed do nothing. Any exception is
    ''' logged and then shown, as a Crystal Reports install prompt when its message is recognised as
    ''' a report engine error.
    ''' </summary>
    Private Sub DotNetBarManager1_ItemClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DotNetBarManager1.ItemClick
        log.Debug(">>")
        Try
            Dim item As DevComponents.DotNetBar.BaseItem = CType(sender, DevComponents.DotNetBar.BaseItem)
            ' Same logic as pictureBoxSave_Click. The text box is cleared after both add and
            ' update, so the next row click refills it.
            If item.Name = "btn_Save" Then
                If txt_toc.Text.Length <> 0 Then
                    If Check_Upd <> True Then
                        Add_Toc_Content()
                    Else
                        Update_Toc_Content()
                        Check_Upd = False
                    End If
                    txt_toc.Text = ""
                Else
                    MsgBox("Select content which you want to update!")
                End If
            ElseIf item.Name = "btn_Delete" Then
                Delete_TOC_Content()
                ' Reset even when the delete was cancelled, so another row click is needed before
                ' a save updates rather than adds.
                Check_Upd = False
            ElseIf item.Name = "btn_Report" Then
                ' The report form opens only if this image file exists, and it joins the same MDI
                ' parent as this form.
                If System.IO.File.Exists(Application.StartupPath & "\\images\\blank.gif") Then
                    Dim FRP As New Frm_Report_TableContents
                    FRP.MdiParent = Me.MdiParent
                    FRP.Show()
                Else
                    MsgBox("File '" & Application.StartupPath & "\images\blank.gif' does not exist at its original location. Please restart application.")
                End If
            ElseIf item.Name = "btn_Close" Then
                Me.Close()
            End If
        Catch ex As Exception
            log.Error("", ex)
            If AAP_Functions.CrystalReportesEngineMessageError(ex.Message) Then
                MsgBox(AAP_Functions.PleaseInstallTheCrystalReports())
            Else
                MsgBox(ex.Message)
            End If
        End Try
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' The new form gets this form's MDI parent before this one closes, because Me.MdiParent must
    ''' still be read while the form is open.
    ''' </summary>
    Private Sub PictureBox4_Click(sender As Object, e As EventArgs) Handles PictureBox4.Click
        log.Debug(">>")
        Dim FActionOrientedPrograms As New Frm_ActionOrientedPrograms
        FActionOrientedPrograms.MdiParent = Me.MdiParent
        Me.Close()
        FActionOrientedPrograms.Show()
        log.Debug("<<")
    End Sub

    Private Sub PictureBox5_Click(sender As Object, e As EventArgs) Handles PictureBox5.Click
        log.Debug(">>")
        Dim FAAPNarratives As New Frm_AAPNarratives
        FAAPNarratives.MdiParent = Me.MdiParent
        Me.Close()
        FAAPNarratives.Show()
        log.Debug("<<")
    End Sub

    Private Sub PictureBox7_Click(sender As Object, e As EventArgs) Handles PictureBox7.Click
        log.Debug(">>")
        ' Opens the compiled help file at this step's page, as pictureBoxInformation_Click does.
        Help.ShowHelp(Me, Application.StartupPath.ToString & "\EVRAZO.chm", "Pages\Step 11 (The Table of Contents).htm")
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Enter in the text box also routes here, so the add-or-update choice by Check_Upd is the same
    ''' for keyboard and mouse.
    ''' </summary>
    Private Sub pictureBoxSave_Click(sender As Object, e As EventArgs) Handles pictureBoxSave.Click
        log.Debug(">>")
        If txt_toc.Text.Length <> 0 Then
            If Check_Upd <> True Then
                Add_Toc_Content()
            Else
                Update_Toc_Content()
                Check_Upd = False
            End If
            txt_toc.Text = ""
        Else
            MsgBox("Select content which you want to update!")
        End If
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Hover swaps between two images: Save2 while the pointer is over the box and Save1 after it
    ''' leaves.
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

    ''' <summary>
    ''' Uses the same delete path as the toolbar's btn_Delete.
    ''' </summary>
    Private Sub pictureBoxDelete_Click(sender As Object, e As EventArgs) Handles pictureBoxDelete.Click
        log.Debug(">>")
        Delete_TOC_Content()
        Check_Upd = False
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxDelete_MouseEnter(sender As Object, e As EventArgs) Handles pictureBoxDelete.MouseEnter
        log.Debug(">>")
        pictureBoxDelete.BackgroundImage = My.Resources.Resources.Delete2
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxDelete_MouseLeave(sender As Object, e As EventArgs) Handles pictureBoxDelete.MouseLeave
        log.Debug(">>")
        pictureBoxDelete.BackgroundImage = My.Resources.Resources.Delete1
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Same report opening as the toolbar's btn_Report, except that exceptions here are shown but
    ''' not logged.
    ''' </summary>
    Private Sub pictureBoxViewReport_Click(sender As Object, e As EventArgs) Handles pictureBoxViewReport.Click
        log.Debug(">>")
        Try
            If System.IO.File.Exists(Application.StartupPath & "\\images\\blank.gif") Then
                Dim FRP As New Frm_Report_TableContents
                FRP.MdiParent = Me.MdiParent
                FRP.Show()
            Else
                MsgBox("File '" & Application.StartupPath & "\images\blank.gif' does not exist at its original location. Please restart application.")
            End If
        Catch ex As Exception
            If AAP_Functions.CrystalReportesEngineMessageError(ex.Message) Then
                MsgBox(AAP_Functions.PleaseInstallTheCrystalReports())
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

    Private Sub pictureBoxInformation_Click(sender As Object, e As EventArgs) Handles pictureBoxInformation.Click
        log.Debug(">>")
        Help.ShowHelp(Me, Application.StartupPath.ToString & "\EVRAZO.chm", "Pages\Step 11 (The Table of Contents).htm")
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' The edit menu items send keystrokes, so they act on whichever control has focus when the
    ''' menu closes.
    ''' </summary>
    Private Sub CutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CutToolStripMenuItem.Click
        log.Debug("<<")
        SendKeys.Send("^X")
        log.Debug(">>")
    End Sub

    Private Sub CopyToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopyToolStripMenuItem.Click
        log.Debug("<<")
        SendKeys.Send("^C")
        log.Debug(">>")
    End Sub

    Private Sub PastToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PastToolStripMenuItem.Click
        log.Debug("<<")
        SendKeys.Send("^V")
        log.Debug(">>")
    End Sub

    Private Sub UndoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UndoToolStripMenuItem.Click
        log.Debug("<<")
        SendKeys.Send("^Z")
        log.Debug(">>")
    End Sub

    Private Sub DeleteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteToolStripMenuItem.Click
        log.Debug("<<")
        SendKeys.Send("{DELETE}")
        log.Debug(">>")
    End Sub

    ''' <summary>
    ''' KeyUp for Enter reuses the save picture handler; the KeyEventArgs is passed on as its
    ''' EventArgs.
    ''' </summary>
    Private Sub txt_toc_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_toc.KeyUp
        log.Debug("<<")
        If e.KeyCode = Keys.Enter Then
            Me.pictureBoxSave_Click(sender, e)
        End If
        log.Debug(">>")
    End Sub

    ''' <summary>
    ''' Runs after each rebind on load, add, update and delete, so no row stays highlighted after
    ''' the data changes.
    ''' </summary>
    Private Sub grid_TOC_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles grid_TOC.DataBindingComplete
        log.Debug("<<")
        grid_TOC.ClearSelection()
        log.Debug(">>")
    End Sub

    ''' <summary>
    ''' All twelve step links share this handler, and Frm_MDI.GoToStep receives the clicked label to
    ''' choose the step.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabelStep12.LinkClicked, LinkLabelStep11.LinkClicked, LinkLabelStep10.LinkClicked, LinkLabelStep9.LinkClicked, LinkLabelStep8.LinkClicked, LinkLabelStep7.LinkClicked, LinkLabelStep6.LinkClicked, LinkLabelStep5.LinkClicked, LinkLabelStep4.LinkClicked, LinkLabelStep3.LinkClicked, LinkLabelStep2.LinkClicked, LinkLabelStep1.LinkClicked
        Frm_MDI.GoToStep(sender)
    End Sub

    ''' <summary>
    ''' Every step label and lblGoTo is painted with Frm_MDI.DrawBorder, so they all get the same
    ''' border drawing.
    ''' </summary>
    Private Sub LinkLabelStep1_Paint(sender As Object, e As PaintEventArgs) Handles LinkLabelStep1.Paint, LinkLabelStep2.Paint, LinkLabelStep3.Paint, LinkLabelStep4.Paint, LinkLabelStep5.Paint, LinkLabelStep6.Paint, LinkLabelStep7.Paint, LinkLabelStep8.Paint, LinkLabelStep9.Paint, LinkLabelStep10.Paint, LinkLabelStep11.Paint, LinkLabelStep12.Paint, lblGoTo.Paint
        Frm_MDI.DrawBorder(sender, e)
    End Sub

End Class

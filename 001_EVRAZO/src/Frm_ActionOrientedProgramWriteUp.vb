' Shows one editable action-plan box per employee department and saves the texts through
' AAP_Functions. On load, the department reader fills the parallel lists DepNameArray and
' DActionPlan in the same order. For each department, AddDeptSegment stacks a new tab control down
' pnlMain1. Save_Database then writes the loaded texts straight back, so every department ends up
' with a write-up row, inserted empty when none existed. The save buttons call Save_Database1,
' which reads the text boxes in control order and pairs the n-th box with the n-th department
' name, so the TabControlD controls in pnlMain1 must stay in load order.
Imports DevComponents.DotNetBar
Imports System
Imports System.Math
Imports System.Collections
Imports System.Diagnostics
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports System.Drawing
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography
Imports Excel = Microsoft.Office.Interop.Excel
Imports Microsoft.Office.Interop
Imports Jet.OleDb
Imports log4net
Imports log4net.Config
Imports EVRAZO.FUNCTIONS


Public Class Frm_ActionOrientedProgramWriteUp
    Dim JOBGROUPCODE As String
    ''' <summary>
    ''' Built while the form object is constructed, so Frm_MDI.Period_id and Frm_MDI.DB_LOCATION
    ''' must already be set before this form is created.
    ''' </summary>
    Dim AAPFunctions As New AAP_Functions(Frm_MDI.Period_id, Frm_MDI.DB_LOCATION)
    Dim Dtr As OleDbDataReader
    ''' <summary>
    ''' Action-plan text per department as loaded, at the same index as that department in
    ''' DepNameArray; edits made in the text boxes are never copied back into this list.
    ''' </summary>
    Dim DActionPlan As New ArrayList
    ''' <summary>
    ''' Department names in reader order; Save_Database1 relies on index p here matching the order
    ''' of the text boxes in pnlMain1.
    ''' </summary>
    Dim DepNameArray As New ArrayList
    Dim Period_Id As Integer = Frm_MDI.Period_id
    Dim log As ILog = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)


    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Keeps the job group code passed in; the parameterless constructor leaves it Nothing.
    ''' </summary>
    Public Sub New(ByVal JCODE As String)
        JOBGROUPCODE = JCODE
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Creates one tab control holding a single tab captioned strName, whose panel holds a rich
    ''' text box prefilled with strActionPlan. Places it just under the last control already in
    ''' pnlMain1 and adds it there. Returns the new control; on any exception it logs the error,
    ''' shows the message and returns Nothing.
    ''' </summary>
    Private Function AddDeptSegment(ByRef strName As String, ByRef strActionPlan As String) As DevComponents.DotNetBar.TabControl
        log.Debug(">>")
        Try
            Dim Item As New DevComponents.DotNetBar.TabItem(components)
            Dim TabControlMain As New DevComponents.DotNetBar.TabControl()

            Dim TabControlPanelMain As New TabControlPanel()

            Dim txt_ActionPlan As New RichTextBox()

            ' Paired with EndInit below, so the control treats all the settings that follow as one
            ' batch initialization.
            CType(TabControlMain, System.ComponentModel.ISupportInitialize).BeginInit()

            txt_ActionPlan.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
            Me.B_Tip.SetBalloonCaption(txt_ActionPlan, ("Action Plan "))
            Me.B_Tip.SetBalloonText( _
                txt_ActionPlan, "You can write your action plan for a department here.")
            txt_ActionPlan.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            txt_ActionPlan.ForeColor = System.Drawing.Color.Blue
            txt_ActionPlan.Location = New System.Drawing.Point(20, 19)
            ' Caps what the user can type in one department's plan at 1600 characters.
            txt_ActionPlan.MaxLength = 1600
            ' Save_Database1 finds the box by this exact name, so renaming it stops the text from
            ' being saved.
            txt_ActionPlan.Name = "txt_ActionPlan"
            txt_ActionPlan.Size = New System.Drawing.Size(160, 72)
            txt_ActionPlan.TabIndex = 181
            txt_ActionPlan.Text = strActionPlan
            ' Every department box shares the same wheel handler, which moves focus away when the
            ' pointer is outside the box.
            AddHandler txt_ActionPlan.MouseWheel, AddressOf txt_ActionPlan_Women_MouseWheel
            ' 
            ' TabControlMain
            ' 
            TabControlMain.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left
            TabControlMain.CanReorderTabs = True
            TabControlMain.ColorScheme.TabBackground = System.Drawing.Color.White
            TabControlMain.ColorScheme.TabBackground2 = System.Drawing.Color.FromArgb((CInt((CByte(218)))), (CInt((CByte(216)))), (CInt((CByte(215)))))
            TabControlMain.ColorScheme.TabBorder = System.Drawing.Color.FromArgb((CInt((CByte(172)))), (CInt((CByte(168)))), (CInt((CByte(153)))))
            TabControlMain.ColorScheme.TabItemBackground = System.Drawing.Color.Transparent
            TabControlMain.ColorScheme.TabItemBackground2 = System.Drawing.Color.Transparent
            TabControlMain.ColorScheme.TabItemBorder = System.Drawing.Color.Transparent
            TabControlMain.ColorScheme.TabItemBorderDark = System.Drawing.Color.Transparent
            TabControlMain.ColorScheme.TabItemBorderLight = System.Drawing.Color.Transparent
            TabControlMain.ColorScheme.TabItemHotBackground = System.Drawing.Color.Transparent
            TabControlMain.ColorScheme.TabItemHotBackground2 = System.Drawing.Color.Transparent
            TabControlMain.ColorScheme.TabItemHotBorder = System.Drawing.Color.Transparent
            TabControlMain.ColorScheme.TabItemHotBorderDark = System.Drawing.Color.Transparent
            TabControlMain.ColorScheme.TabItemHotBorderLight = System.Drawing.Color.Transparent
            TabControlMain.ColorScheme.TabItemSelectedBackground = System.Drawing.Color.Transparent
            TabControlMain.ColorScheme.TabItemSelectedBackground2 = System.Drawing.Color.Transparent
            TabControlMain.ColorScheme.TabItemSelectedBorder = System.Drawing.Color.Transparent
            TabControlMain.ColorScheme.TabItemSelectedBorderDark = System.Drawing.Color.Transparent
            TabControlMain.ColorScheme.TabItemSelectedBorderLight = System.Drawing.Color.Transparent
            TabControlMain.ColorScheme.TabItemSelectedText = System.Drawing.Color.Black
            TabControlMain.ColorScheme.TabPanelBackground = System.Drawing.Color.White
            TabControlMain.ColorScheme.TabPanelBackground2 = System.Drawing.Color.White
            TabControlMain.ColorScheme.TabPanelBorder = System.Drawing.Color.FromArgb((CInt((CByte(172)))), (CInt((CByte(168)))), (CInt((CByte(153)))))
            TabControlMain.Controls.Add(TabControlPanelMain)
            TabControlMain.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            ' Every department's tab control gets this same name, which Save_Database1 searches
            ' for; WinForms does not require control names to be unique.
            TabControlMain.Name = "TabControlD"
            TabControlMain.SelectedTabFont = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            TabControlMain.SelectedTabIndex = 0
            TabControlMain.Size = New System.Drawing.Size(580, 135)
            TabControlMain.Style = eTabStripStyle.OneNote
            TabControlMain.TabLayoutType = eTabLayoutType.FixedWithNavigationBox
            TabControlMain.Tabs.Add(Item)
            TabControlMain.TabScrollAutoRepeat = True
            ' 
            ' TabControlPanelMain
            ' 

            TabControlPanelMain.Anchor = System.Windows.Forms.AnchorStyles.Top
            TabControlPanelMain.AntiAlias = True
            TabControlPanelMain.Controls.Add(txt_ActionPlan)
            TabControlPanelMain.DockPadding.All = 1
            TabControlPanelMain.Location = New System.Drawing.Point(0, 25)
            TabControlPanelMain.Name = "TabControlPanelD"
            TabControlPanelMain.Size = New System.Drawing.Size(580, 110)
            TabControlPanelMain.Style.Alignment = System.Drawing.StringAlignment.Center
            TabControlPanelMain.Style.BackColor1.Color = System.Drawing.Color.FromArgb((CInt((CByte(251)))), (CInt((CByte(251)))), (CInt((CByte(251)))))
            TabControlPanelMain.Style.BackColor2.Color = System.Drawing.Color.FromArgb((CInt((CByte(213)))), (CInt((CByte(223)))), (CInt((CByte(238)))))
            TabControlPanelMain.Style.BackgroundImagePosition = eBackgroundImagePosition.Tile
            TabControlPanelMain.Style.Border = eBorderType.SingleLine
            TabControlPanelMain.Style.BorderColor.Color = System.Drawing.Color.FromArgb((CInt((CByte(172)))), (CInt((CByte(168)))), (CInt((CByte(153)))))
            TabControlPanelMain.Style.BorderSide = eBorderSide.Left Or eBorderSide.Right Or eBorderSide.Bottom
            TabControlPanelMain.Style.ForeColor.ColorSchemePart = eColorSchemePart.ItemText
            TabControlPanelMain.Style.GradientAngle = 90
            TabControlPanelMain.StyleMouseDown.Alignment = System.Drawing.StringAlignment.Center
            TabControlPanelMain.StyleMouseDown.ForeColor.ColorSchemePart = eColorSchemePart.ItemPressedText
            TabControlPanelMain.StyleMouseOver.Alignment = System.Drawing.StringAlignment.Center
            TabControlPanelMain.StyleMouseOver.ForeColor.ColorSchemePart = eColorSchemePart.ItemHotText
            TabControlPanelMain.TabItem = Item
            ' Stacks the controls vertically: if the last control has Top 10 and Height 135, the
            ' new one goes at Top 144, overlapping it by one pixel. The first control starts at
            ' (10, 10).
            If Me.pnlMain1.Controls.Count > 0 Then
                Dim oRef As Control = Me.pnlMain1.Controls((Me.pnlMain1.Controls.Count - 1))
                TabControlMain.Location = New System.Drawing.Point(10, (oRef.Top + oRef.Height) - 1)
            Else
                TabControlMain.Location = New System.Drawing.Point(10, 10)
            End If
            Item.AttachedControl = TabControlPanelMain
            Item.Name = ("TabItemD" & strName)
            Item.Text = strName
            Me.pnlMain1.Controls.Add(TabControlMain)
            CType(TabControlMain, System.ComponentModel.ISupportInitialize).EndInit()
            ' On success the function leaves here, so the closing debug log below runs only after
            ' an exception, when the result is Nothing.
            Return TabControlMain
        Catch ex As Exception
            log.Error("", ex)
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Exception")
        End Try
        log.Debug("<<")

    End Function
    '
    '
    Private Sub Frm_ActionOrientedProgramWriteUp_Load(ByVal sender As Object, ByVal e As EventArgs) _
    Handles Me.Load
        ' Loads the log4net settings from the application config before this method logs anything.
        XmlConfigurator.Configure()
        log.Debug(">>")
        Dim i As Integer = 0
        lbl_AAPName.Text = AAPFunctions.Get_AAPName

        Dtr = AAPFunctions.Get_EmployeeDepartment
        DActionPlan.Clear()
        DepNameArray.Clear()
        ' One pass per department row; i keeps DepNameArray and DActionPlan aligned at the same
        ' index.
        While Dtr.Read
            DepNameArray.Insert(i, Dtr.Item("Emp_Dept"))

            ' A nonzero write-up count means stored text is fetched and trimmed; otherwise the box
            ' starts empty. Both branches build the tab with the same caption.
            If (AAPFunctions.Get_Count_AOP_WriteUP(Dtr.Item("Emp_Dept")) <> 0) Then
                DActionPlan.Insert(i, Trim(AAPFunctions.Get_AOP_ActionPlan(Dtr.Item("Emp_Dept"))))
                Dim DynStringD As String = "Action Plan for Department - " & Trim(Dtr.Item("Emp_Dept"))
                Dim DynStringDActionPlan As String = Trim(AAPFunctions.Get_AOP_ActionPlan(Dtr.Item("Emp_Dept")))
                Dim TabControl1 = AddDeptSegment(DynStringD, DynStringDActionPlan)
            Else
                DActionPlan.Insert(i, "")
                Dim DynStringD As String = "Action Plan for Department - " & Trim(Dtr.Item("Emp_Dept"))
                Dim DynStringDActionPlan As String = ""
                Dim TabControl1 = AddDeptSegment(DynStringD, DynStringDActionPlan)
            End If
            i = i + 1
        End While
        ' Closes the shared reader once every row is read, before Save_Database issues its own
        ' calls.
        If Not Dtr.IsClosed Then
            Dtr.Close()
        End If
        ' Writes the just-loaded texts back at once, so any department without a row gets one
        ' inserted with empty text. Existing rows are updated with their own trimmed text.
        Save_Database()

        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Persists DActionPlan, not the current text-box contents. For each department it chooses
    ''' update or insert by whether a write-up already exists.
    ''' </summary>
    Public Sub Save_Database()
        log.Debug(">>")

        For i As Integer = 0 To DepNameArray.Count - 1 Step 1
            If (AAPFunctions.Get_Count_AOP_WriteUP(DepNameArray.Item(i)) <> 0) Then
                AAPFunctions.Update_AOP_WriteUp(DepNameArray.Item(i), DActionPlan.Item(i))
            Else
                AAPFunctions.Insert_AOP_WriteUp(DepNameArray.Item(i), DActionPlan.Item(i))
            End If
        Next


        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Saves what the user typed by walking pnlMain1 in control order. For each TabControlD it
    ''' treats the first child as the panel and finds each txt_ActionPlan inside it. The p-th box
    ''' found is saved under DepNameArray(p), which holds only while boxes appear in the order the
    ''' departments were loaded, one per tab control.
    ''' </summary>
    Public Sub Save_Database1()
        log.Debug(">>")

        Dim Tabpnl As Panel
        Dim p As Integer = 0
        For Each ctlp As Control In pnlMain1.Controls
            If ctlp.Name = "TabControlD" Then
                Tabpnl = CType(ctlp.Controls(0), Panel)

                If (Tabpnl IsNot Nothing) Then
                    For Each ctl As Control In Tabpnl.Controls
                        If ctl.Name = "txt_ActionPlan" Then
                            If (AAPFunctions.Get_Count_AOP_WriteUP(DepNameArray.Item(p)) <> 0) Then
                                AAPFunctions.Update_AOP_WriteUp(DepNameArray.Item(p), ctl.Text)
                            Else
                                AAPFunctions.Insert_AOP_WriteUp(DepNameArray.Item(p), ctl.Text)
                            End If
                            ' p advances only when a text box is matched, so other controls in the
                            ' panel do not shift the department index.
                            p = p + 1
                        End If
                    Next
                End If
            End If
        Next

        log.Debug("<<")
    End Sub

    '
    Private Sub DotNetBarManager1_ItemClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DotNetBarManager1.ItemClick
        log.Debug(">>")
        Dim item As BaseItem = CType(sender, BaseItem)

        ' Dispatches on the clicked item's name; any other item name does nothing.
        If item.Name = "btn_Save" Then
            Me.lbl_AAPName.Focus()
            Save_Database1()

        ElseIf item.Name = "btn_Close" Then
            Me.Close()
        End If
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' e.X and e.Y are relative to the text box, so a value below zero or beyond its width or
    ''' height means the pointer is outside it. In that case focus moves to pnlMain1. sender.Size is
    ''' read through late binding because sender is typed Object.
    ''' </summary>
    Private Sub txt_ActionPlan_Women_MouseWheel(ByVal sender As Object, ByVal e As MouseEventArgs)
        log.Debug(">>")

        If (e.X < 0) Or (e.Y < 0) Or (e.X > sender.Size.Width) Or (e.Y > sender.Size.Height) Then
            pnlMain1.Focus()
        End If


        log.Debug("<<")
    End Sub

    Private Sub pictureBoxSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBoxSave.Click
        log.Debug(">>")
        ' Focus goes to the label before Save_Database1 reads the text boxes, the same order used
        ' by the toolbar save button.
        Me.lbl_AAPName.Focus()
        Save_Database1()
        ' Shown after Save_Database1 returns; the toolbar save path shows no confirmation.
        MsgBox("Your work has been saved.")
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxSave_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBoxSave.MouseEnter
        log.Debug(">>")
        ' Hover swaps the image to Save2, and MouseLeave restores Save1.
        pictureBoxSave.BackgroundImage = My.Resources.Save2
        log.Debug("<<")

    End Sub

    Private Sub pictureBoxSave_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBoxSave.MouseLeave
        log.Debug(">>")
        pictureBoxSave.BackgroundImage = My.Resources.Save1
        log.Debug("<<")

    End Sub

    Private Sub pictureBoxClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBoxClose.Click
        log.Debug(">>")
        ' Closes the form without saving; only the two save paths persist the typed text.
        Me.Close()
        log.Debug("<<")

    End Sub

    Private Sub pictureBoxClose_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBoxClose.MouseEnter
        log.Debug(">>")
        ' Hover swaps the image to Close2, and MouseLeave restores Close1.
        pictureBoxClose.BackgroundImage = My.Resources.Close2
        log.Debug("<<")

    End Sub

    Private Sub pictureBoxClose_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBoxClose.MouseLeave
        log.Debug(">>")
        pictureBoxClose.BackgroundImage = My.Resources.Close1
        log.Debug("<<")

    End Sub

End Class

' Lets the user pick an Excel .xls census file, reads it into the shared Frm_MDI.Ds_CensusData
' dataset, and then refreshes the owning census form. Cmd_SelFile checks the extension and puts
' the full path in txt_FilePath. Cmd_Ok checks that the file exists and clears Import_Failed
' before it runs the load. Only the load's general-error branch sets Import_Failed back to True,
' and a True value stops the owner refresh.
Imports System.IO.Path
Imports EVRAZO.FUNCTIONS
Imports EVRAZO.MAINDATABASE
Imports log4net
Imports log4net.Config
Imports System.IO
Imports EVRAZO.SUBDATABASE
Imports EVRAZO.MESSAGESTRING

Public Class Frm_Import_CensusDatabase
    Inherits EVRAZO.MDIChild
    'EROR LOGING
    Private FileName As String
    ''' <summary>
    ''' Set by Fill_Value_InDataset_From_ExcelFile and read by Cmd_Ok_Click right after that call
    ''' returns.
    ''' </summary>
    Private Import_Failed As Boolean
    Private conn_String As String
    Private AAP_Import As New AAP_EXCEL()
    ''' <summary>
    ''' Built when the form is created, from the period and database location held on Frm_MDI at
    ''' that moment.
    ''' </summary>
    Private AAPFunctions As New AAP_Functions(Frm_MDI.Period_id, Frm_MDI.DB_LOCATION)
    Dim Msgstr As AAP_MSGSTRING
    Private log As ILog = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    Private Sub Frm_Import_CensusDatabase_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Loads the log4net settings from the application configuration before the logger is used.
        XmlConfigurator.Configure()
        log.Debug(">>")
        log.Debug("<<")
    End Sub

    Private Sub Cmd_SelFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_SelFile.Click
        log.Debug(">>")

        Try
            With OpenFileDialog1
                If .ShowDialog() = DialogResult.OK Then
                    FileName = .FileName
                    Dim fileextension() As String
                    Dim n As Short
                    Dim mystring As String 'To Store extension as text'
                    ' The text after the last dot must be "xls", in any case.
                    ' "a.b.xls" gives "xls" and is accepted, "census.XLS" gives "XLS" and is
                    ' accepted, and a name with no dot is compared whole.
                    fileextension = Split(FileName, ".")
                    n = fileextension.Length
                    ' n - 1 is the last piece after splitting on dots, so only the final extension
                    ' is compared.
                    mystring = fileextension(n - 1)
                    If Not String.Equals(mystring, "xls", StringComparison.OrdinalIgnoreCase) Then
                        MsgBox("Please select census database file(.xls)")
                        txt_FilePath.Text = ""
                        Exit Sub
                    Else
                        ' Stores the full, normalized path, which the OK handler and the load step
                        ' both read.
                        txt_FilePath.Text = GetFullPath(OpenFileDialog1.FileName)
                    End If
                End If
            End With
        Catch ex As Exception
            log.Error("", ex)
            MsgBox(Msgstr.Message("File_Not"))
        Finally
        End Try
        log.Debug("<<")
    End Sub

    Private Sub Fill_Value_InDataset_From_ExcelFile()
        log.Debug(">>")
        Try
            Try
                If txt_FilePath.Text <> "" Then
                    ' Uses the Jet 4.0 OLE DB provider with Excel 8.0 properties, which reads the
                    ' Excel 97–2003 .xls format.
                    conn_String = "Data Source=  " & txt_FilePath.Text & _
                         ";Provider=Microsoft.Jet.OLEDB.4.0; Extended Properties=Excel 8.0;"
                Else
                    MsgBox(Msgstr.Message("Sel_Database"))
                    Exit Sub
                End If
            Catch ex As Exception
                ' After this message, execution still continues to the load step below.
                MsgBox(Msgstr.Message("Con_Failure"))
            End Try
            ' Replaces the shared dataset with the result; the sheet name and first cell are both
            ' worked out from the same file path.
            Frm_MDI.Ds_CensusData = AAP_Import.get_data_from_File(conn_String, "Excel", AAP_Import.ReturnSheetName(txt_FilePath.Text), AAP_Import.ReturnFirstCell(txt_FilePath.Text))
        Catch Excep1 As System.Runtime.InteropServices.COMException
            log.Error("", Excep1)  'EROR LOGING
            MsgBox("EvraZo requires MS-OFFICE2000 or a higher version.", MsgBoxStyle.Information, "EVRAZO")
            Exit Sub
        Catch ex As Exception
            log.Error("", ex)  'EROR LOGING
            ' The messages are matched by exact text. Any other error is shown to the user and
            ' marks the import as failed.
            If ex.Message.ToString = "COM object with CLSID {00024500-0000-0000-C000-000000000046} is either not valid or not registered." Then
                MsgBox("EvraZo requires MS-OFFICE2000 or a higher version.", MsgBoxStyle.Information, "EVRAZO")
                Exit Sub
            ElseIf ex.Message.ToString = "QueryInterface for interface Excel._Application failed." Then
                MsgBox("EvraZo requires MS-OFFICE2000 or a higher version.", MsgBoxStyle.Information, "EVRAZO")
                Exit Sub
            Else
                MsgBox(ex.Message, MsgBoxStyle.Information, "EVRAZO")
                Import_Failed = True
            End If
        End Try
        log.Debug("<<")
    End Sub

    Private Sub Cmd_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_Ok.Click
        log.Debug(">>")
        If txt_FilePath.Text.Length > 0 Then
            If File.Exists(txt_FilePath.Text) = True Then
                ' Cleared on every attempt, so a failure from an earlier click cannot block this
                ' one.
                Import_Failed = False
                Fill_Value_InDataset_From_ExcelFile()
                ' The empty-path exit and the Office-version exits in the load leave the flag
                ' False, so the refresh still runs after them.
                If Import_Failed Then Exit Sub
                ' Requires the owner to be a Frm_CensusDatabase; its Load routine is called again
                ' so it shows the new dataset.
                CType(Me.Owner, Frm_CensusDatabase).Frm_CensusDatabase_Load(sender, e)
                Me.Dispose()
            Else
                MsgBox("File not exist this location ", MsgBoxStyle.Information, "EVRAZO")
            End If
        Else
            MsgBox("Please select census database file.", MsgBoxStyle.Information, "EVRAZO")
        End If
        log.Debug(">>")
    End Sub

    Private Sub btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub


End Class

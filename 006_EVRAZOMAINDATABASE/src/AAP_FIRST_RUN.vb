Imports System.Windows.Forms
Imports EVRAZO_CONNECTION

''' <summary>
''' Wraps one database file at APPLICATION_PATH\Database\AAP_Maker_Main.aap. Create_Main_Database
''' builds it, and the other methods read or write its tables.
''' </summary>
Public Class AAP_FIRST_RUN
   Public Sub New(APPPATH As String)
       APPLICATION_PATH = APPPATH
   End Sub
   ''' <summary>
   ''' Set once by the constructor. Every method appends "\Database\AAP_Maker_Main.aap", so "C:\App"
   ''' yields "C:\App\Database\AAP_Maker_Main.aap".
   ''' </summary>
   Dim APPLICATION_PATH As String
   Public Sub Create_Main_Database()
       Try
           If System.IO.Directory.Exists(APPLICATION_PATH & "\Database\") = False Then
               Try
                   System.IO.Directory.CreateDirectory(APPLICATION_PATH & "\Database\")
               Catch ex As Exception
                   ' Rethrowing hands the failure to the outer Catch, which shows the message and
                   ' exits.
                   Throw
               End Try

           End If


           ' Tables are created only when the file is absent, so a repeat call on an existing file
           ' changes nothing.
           If System.IO.File.Exists(APPLICATION_PATH & "\Database\AAP_Maker_Main.aap") = False Then
               ' The key is checked before deleting because DeleteSubKeyTree throws when the
               ' subtree does not exist.
               If Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\EvraZoSetup\EVRAZOAPP", True) IsNot Nothing Then
                   Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("SOFTWARE\EvraZoSetup\EVRAZOAPP")
               End If

               ' One connection object runs all three statements, each set by command_text and
               ' then run by execute_non_query.
               Dim DB_CON As New DB_CONNECTION(APPLICATION_PATH & "\Database\AAP_Maker_Main.aap", True)
               DB_CON.command_text("Create table `tblUserLogin` (`UserName` LONGTEXT, `Password` LONGTEXT);", True)
               DB_CON.execute_non_query()

               DB_CON.command_text("Create table `subAAPLocation`(`Id` COUNTER, `Location` LONGTEXT,`AAPNAME` LONGTEXT, constraint `Id_PK` primary key (`Id`));", True)
               DB_CON.execute_non_query()
               DB_CON.command_text("Create table `TblNextContent` (`Location` LONGTEXT, `PeriodID` LONG)", True)
               DB_CON.execute_non_query()

           End If
       Catch ex As Exception
           ' Any failure here, whether in the directory, registry or table steps, ends the
           ' application after the message.
           MsgBox(ex.Message)
           Application.Exit()
       End Try
   End Sub
   Public Sub Insert_Tbl_User_Login(username As String, password As String)
       Dim CREATE_DB_CON As New DB_CONNECTION(APPLICATION_PATH & "\Database\AAP_Maker_Main.aap")
       ' The username is trimmed but the password is not. Single quotes are doubled, so O'Neil is
       ' written as O''Neil inside the literal.
       CREATE_DB_CON.command_text("Insert into `tblUserLogin` (`username`,`password`) values ('" & Replace(Trim(username), "'", "''") & "','" & Replace(password, "'", "''") & "')", True)
       CREATE_DB_CON.execute_non_query()
   End Sub


   Public Function Update_Tbl_User_Login(newpassword As String) As Boolean
       Dim update_con As New DB_CONNECTION(APPLICATION_PATH & "\Database\AAP_Maker_Main.aap")
       ' There is no WHERE clause, so every row of tblUserLogin receives the new password.
       update_con.command_text("update `tblUserLogin` set `Password`='" & Replace(newpassword, "'", "''") & "'", True)
       Return update_con.execute_non_query()

   End Function
   Function Get_Main_Record_Count() As Integer
       Dim get_count As New DB_CONNECTION(APPLICATION_PATH & "\Database\AAP_Maker_Main.aap")
       get_count.command_text("Select count(*) from tblUserLogin", True)
       Return get_count.execute_scalar
   End Function
   Function Get_AAP_Record_Count() As Integer
       Dim get_count As New DB_CONNECTION(APPLICATION_PATH & "\Database\AAP_Maker_Main.aap")
       get_count.command_text("Select count(*) from subAAPLocation", True)
       Return get_count.execute_scalar
   End Function
   Function Get_Password() As String
       Dim get_con As New DB_CONNECTION(APPLICATION_PATH & "\Database\AAP_Maker_Main.aap")
       ' Distinct collapses identical passwords, and the scalar result is returned as a String.
       get_con.command_text("Select Distinct(Password) from tbluserlogin", True)

       Return get_con.execute_scalar
   End Function
End Class

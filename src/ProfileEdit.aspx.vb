' Loads the signed-in user's UserProfile row into the edit form and writes the form back on save.
' Page_Load fills the controls only on the first request, so the values a user edits are not
' overwritten before the save handler reads them. The save handler first stores any uploaded
' picture under a new GUID file name. It then picks one of two UPDATE statements depending on
' whether a picture arrived, binds the form values and redirects to the user's profile page.
Imports System.Data.OleDb
Imports System.Configuration

Partial Public Class ProfileEdit
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            Dim con As New OleDbConnection(ConfigurationManager.ConnectionStrings("MercedesConnectionString").ConnectionString)
            Dim Sql As String
            Sql = " SELECT * FROM UserProfile WHERE Username =@f25"
            Dim cmd As New OleDbCommand(Sql, con)
            cmd.CommandType = CommandType.Text
            ' OleDb binds parameters by position rather than by name, and this query has a single
            ' placeholder.
            cmd.Parameters.AddWithValue("@f25", User.Identity.Name)
            con.Open()
            Dim myreader As OleDbDataReader
            myreader = cmd.ExecuteReader()
            ' With no row for the user, the controls keep their markup defaults; only the first
            ' matching row is read.
            If myreader.HasRows Then
                myreader.Read()
                ' Null columns are skipped so the control keeps its default; a SelectedValue not
                ' among a list's items throws.
                If Not IsDBNull(myreader("Title")) Then
                    ddltitle.SelectedValue = CStr(myreader("Title"))
                End If
                If Not IsDBNull(myreader("FirstName")) Then
                    tbxFname.Text = CStr(myreader("FirstName"))
                End If
                If Not IsDBNull(myreader("LastName")) Then
                    tbxLname.Text = CStr(myreader("LastName"))
                End If
                If Not IsDBNull(myreader("Email")) Then
                    tbxEmail.Text = CStr(myreader("Email"))
                End If
                If Not IsDBNull(myreader("Gender")) Then
                    ddlgender.SelectedValue = CStr(myreader("Gender"))
                End If
                If Not IsDBNull(myreader("DOB")) Then
                    tbxDOB.Text = CStr(myreader("DOB"))
                End If
                If Not IsDBNull(myreader("AboutMe")) Then
                    tbAboutMe.Text = CStr(myreader("AboutMe"))
                End If
                If Not IsDBNull(myreader("FavouriteColour")) Then
                    ddlFColour.SelectedValue = CStr(myreader("FavouriteColour"))
                End If
            End If
            myreader.Close()
            con.Close()
        End If
    End Sub

    Protected Sub btn_saveProfile_Click(sender As Object, e As EventArgs) Handles btn_saveProfile.Click

        Dim Sql As String
        Dim unique As Guid
        Dim path As String
        Dim FileName As String = ""
        ' A fresh GUID per upload keeps two saves from writing to the same file name.
        If FUPicture.HasFile Then
            unique = Guid.NewGuid
            FileName = unique.ToString & ".jpg"
            path = Request.MapPath("Pictures") + "/" + FileName
            FUPicture.SaveAs(path)
        End If

        ' The two statements differ only in UserImage, so a save without an upload keeps the
        ' stored picture path.
        If FUPicture.HasFile Then
            Sql = "UPDATE UserProfile SET Email=@f1,Title=@f2,FirstName=@f3,LastName=@f4,DOB=@f5,AboutMe=@f6,RegistrationDate=IIF(RegistrationDate IS NULL,@f7,RegistrationDate),FavouriteColour=@f8,Gender=@f9,UserImage=@f10 WHERE Username=@f11 "
        Else
            Sql = "UPDATE UserProfile SET Email=@f1,Title=@f2,FirstName=@f3,LastName=@f4,DOB=@f5,AboutMe=@f6,RegistrationDate=IIF(RegistrationDate IS NULL,@f7,RegistrationDate),FavouriteColour=@f8,Gender=@f9 WHERE Username=@f11 "
        End If

        Dim con As New OleDbConnection(ConfigurationManager.ConnectionStrings("MercedesConnectionString").ConnectionString)
        Dim cmd As New OleDbCommand(Sql, con)
        con.Open()
        ' Because OleDb matches by position, these calls must follow the placeholder order in Sql;
        ' @f10 is added only when its placeholder exists, which keeps @f11 last in both
        ' statements.
        cmd.Parameters.AddWithValue("@f1", tbxEmail.Text)
        cmd.Parameters.AddWithValue("@f2", ddltitle.SelectedValue)
        cmd.Parameters.AddWithValue("@f3", tbxFname.Text)
        cmd.Parameters.AddWithValue("@f4", tbxLname.Text)
        cmd.Parameters.AddWithValue("@f5", tbxDOB.Text)
        cmd.Parameters.AddWithValue("@f6", tbAboutMe.Text)
        ' Written as day-first text, only where the row has no registration date yet.
        cmd.Parameters.AddWithValue("@f7", Now.Date.ToString("dd/MM/yyyy"))
        cmd.Parameters.AddWithValue("@f8", ddlFColour.SelectedValue)
        cmd.Parameters.AddWithValue("@f9", ddlgender.SelectedValue)
        If FUPicture.HasFile Then
            cmd.Parameters.AddWithValue("@f10", "Pictures/" & FileName)
        End If
        cmd.Parameters.AddWithValue("@f11", User.Identity.Name)

        ' Finally releases the command and connection even when the update throws; the redirect
        ' below runs only after a successful update.
        Try
            cmd.ExecuteNonQuery()
        Finally
            cmd.Dispose()
            con.Close()
            con.Dispose()
        End Try

        Response.Redirect("Profile.aspx?Username=" & Server.UrlEncode(User.Identity.Name))

    End Sub
End Class

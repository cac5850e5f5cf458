Imports System.Data.OleDb
Imports System.Data
Imports System.Configuration
Imports System.Web.Security
Imports System.IO

Public Class CarADD
    Inherits System.Web.UI.Page

    Protected Sub btnAddnewCar_Click(sender As Object, e As EventArgs) Handles btnAddnewCar.Click
        Dim pictureFileName As String = Path.GetFileName(FUImage.FileName)
        If FUImage.HasFile Then
            Dim pictureFolder As String = Path.GetFullPath(Request.MapPath("Pictures"))
            Dim picturePath As String = Path.GetFullPath(Path.Combine(pictureFolder, pictureFileName))
            ' Adding a trailing separator makes the prefix check reject sibling folders whose
            ' names merely start with the folder name, such as PicturesOld.
            Dim folderPrefix As String = pictureFolder.TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar) & Path.DirectorySeparatorChar
            ' This rejects an empty name or a path that resolves outside the Pictures folder, and
            ' it leaves the handler before any car row is inserted.
            If pictureFileName.Length = 0 OrElse Not picturePath.StartsWith(folderPrefix, StringComparison.OrdinalIgnoreCase) Then
                Return
            End If
            ' A GUID in front keeps the upload from overwriting another car's picture of the same name.
            pictureFileName = Guid.NewGuid().ToString("N") & "_" & pictureFileName
            FUImage.SaveAs(Path.Combine(pictureFolder, pictureFileName))

        End If
        Dim myConnection As New OleDbConnection(ConfigurationManager.ConnectionStrings("MercedesConnectionString").ConnectionString)
        Dim mySql As String = "Insert into Car(CarModelName,CarModelYear,CC,CarColour,CarPicture,CarInfoURL, UserIDFK) Values (@f1,@f2,@f3,@f4,@f5,@f6,@f7)"
        Dim myCommand As New OleDbCommand(mySql, myConnection)
        myCommand.CommandType = CommandType.Text
        ' OleDb binds parameters by position, not by name, so these additions must stay in the
        ' same order as the placeholders in the SQL.
        myCommand.Parameters.AddWithValue("@f1", tbxCarModelName.Text)
        myCommand.Parameters.AddWithValue("@f2", tbxCarModelYear.Text)
        myCommand.Parameters.AddWithValue("@f3", tbxCC.Text)
        myCommand.Parameters.AddWithValue("@f4", tbxCarColour.Text)
        ' The stored value is a relative URL that matches the prefixed name saved to disk.
        myCommand.Parameters.AddWithValue("@f5", "Pictures/" & pictureFileName)
        myCommand.Parameters.AddWithValue("@f6", tbxCarInfoURL.Text)
        ' The logged-in member's provider key fills the foreign key that ties the car to its
        ' owner.
        myCommand.Parameters.AddWithValue("@f7", Membership.GetUser(User.Identity.Name).ProviderUserKey)
        myConnection.Open()
        Try
            myCommand.ExecuteNonQuery()
        Finally
            ' The Finally block closes the connection even if the insert throws.
            myConnection.Close()
        End Try
        ' The redirect runs only after the insert succeeds.
        Response.Redirect("CarList.aspx")
    End Sub
End Class

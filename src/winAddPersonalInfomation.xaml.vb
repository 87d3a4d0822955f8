' Collects one personal profile from a WPF form, checks it, and passes it to serializeClass along
' with strProfileFilePath. On load, each combo box is filled from a PersonalProfile enum. On save,
' each SelectedIndex is cast straight back to that enum, so an item's position has to match its
' enum value. A good save shows winAddedProfile briefly, clears the form and makes the shared
' profile list window rebind and refresh. Closing this window does the same refresh and clears the
' shared reference to it.
Imports System.Xml
Imports System.Xml.Serialization
Imports System.IO
Imports System.Windows

''' <summary>
''' Interaction logic for winAddPersonalInfomation.xaml
''' </summary>
Partial Public Class winAddPersonalInfomation
    Inherits System.Windows.Window

    Private Sub winAddPersonalData_Loaded(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles Me.Loaded


        Dim gender As String

        ' Items are added in the order Enum.GetNames returns them, and the cast in btnSave_Click
        ' depends on that order.
        For Each gender In [Enum].GetNames(GetType(PersonalProfile.enumGender))

            cbGender.Items.Add(gender)

            ' Runs on each pass, so the first item is selected when the loop ends.
            cbGender.SelectedIndex = 0

        Next

        Dim eyeColor As String

        For Each eyeColor In [Enum].GetNames(GetType(PersonalProfile.enumEyeColor))

            cbEyeColor.Items.Add(eyeColor)

            cbEyeColor.SelectedIndex = 0

        Next


        Dim hairColor As String

        For Each hairColor In [Enum].GetNames(GetType(PersonalProfile.enumHairColor))

            cbHairColor.Items.Add(hairColor)

            cbHairColor.SelectedIndex = 0

        Next

        Dim bloodType As String

        For Each bloodType In [Enum].GetNames(GetType(PersonalProfile.enumBloodType))

            ' An item is added only for the ten names listed here. The index cast on save relies
            ' on every enum name producing exactly one item, in order.
            Select Case bloodType

                Case "Opositive"

                    cbBloodType.Items.Add("O Positive")


                Case "Onegative"
                    cbBloodType.Items.Add("O Negative")

                Case "Apositive"
                    cbBloodType.Items.Add("A Positive")


                Case "Anegative"
                    cbBloodType.Items.Add("A Negative")

                Case "Bpositive"
                    cbBloodType.Items.Add("B Positive")

                Case "Bnegative"
                    cbBloodType.Items.Add("B Negative")

                Case "ABpositive"
                    cbBloodType.Items.Add("AB Positive")

                Case "ABnegative"
                    cbBloodType.Items.Add("AB Negative")

                Case "DontKnow"
                    cbBloodType.Items.Add("Dont Know")

                Case "Other"
                    cbBloodType.Items.Add("Other")


            End Select

        Next

        ' Selected once after the loop, so the first listed blood type is the default.
        cbBloodType.SelectedIndex = 0


    End Sub



    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles btnSave.Click

        ' The list is created fresh on each click, so serializeClass receives only this one
        ' profile.
        Dim vPersonalProfile As New PersonalProfile

        Dim arrayPersonalProfiles As New ArrayList

        ' Every text field is required. Any blank field skips all further checks and shows the
        ' empty-data message.
        If Not (msktxtBirthDate.Text = "" OrElse txtCity.Text = "" OrElse txtFirstName.Text = "" OrElse msktxtHeight.Text = "" OrElse txtLastName.Text = "" OrElse txtMedicalConditions.Text = "" OrElse msktxtPhoneNumber.Text = "" OrElse txtState.Text = "" OrElse txtStreetName.Text = "" OrElse txtWeight.Text = "" OrElse msktxtZipCode.Text = "") Then


            ' The phone and height texts keep their mask literals, so those two must have every digit filled.
            If IsNumeric(txtWeight.Text) AndAlso IsNumeric(msktxtZipCode.Text) AndAlso msktxtPhoneNumber.MaskCompleted AndAlso msktxtHeight.MaskCompleted Then

                ' CDate below relies on this check passing.
                If IsDate(msktxtBirthDate.Text) Then


                    vPersonalProfile.FirstName = txtFirstName.Text

                    vPersonalProfile.LastName = txtLastName.Text

                    vPersonalProfile.StreetAddress = txtStreetName.Text

                    vPersonalProfile.City = txtCity.Text

                    vPersonalProfile.State = txtState.Text

                    vPersonalProfile.ZipCode = CLng(msktxtZipCode.Text)

                    ' Characters 1–3, 6–8 and 10–13 are taken, skipping positions 0, 4, 5 and 9.
                    ' The ten remaining characters are joined and converted to one Long.
                    vPersonalProfile.PhoneNumber = CLng(msktxtPhoneNumber.Text(1) & msktxtPhoneNumber.Text(2) & msktxtPhoneNumber.Text(3) & msktxtPhoneNumber.Text(6) & msktxtPhoneNumber.Text(7) & msktxtPhoneNumber.Text(8) & msktxtPhoneNumber.Text(10) & msktxtPhoneNumber.Text(11) & msktxtPhoneNumber.Text(12) & msktxtPhoneNumber.Text(13))

                    vPersonalProfile.BirthDate = CDate(msktxtBirthDate.Text)

                    vPersonalProfile.Weight = CDbl(txtWeight.Text)

                    ' Character 1 is skipped. A text whose characters are 5, a separator, 1 and 0
                    ' gives the Integer 510.
                    vPersonalProfile.Height = CInt(msktxtHeight.Text(0) & msktxtHeight.Text(2) & msktxtHeight.Text(3))

                    vPersonalProfile.MedicalConditions = txtMedicalConditions.Text

                    ' The selected position is cast directly to the enum, e.g. index 2 becomes the
                    ' enum value 2.
                    vPersonalProfile.Gender = CType(cbGender.SelectedIndex, PersonalProfile.enumGender)

                    vPersonalProfile.EyeColor = CType(cbEyeColor.SelectedIndex, PersonalProfile.enumEyeColor)

                    vPersonalProfile.HairColor = CType(cbHairColor.SelectedIndex, PersonalProfile.enumHairColor)

                    vPersonalProfile.BloodType = CType(cbBloodType.SelectedIndex, PersonalProfile.enumBloodType)


                    ' NOTE: you CAN add other objects that are not of the same class to the one ArrayList ( all of them go into the form of ArrayList )
                    arrayPersonalProfiles.Add(vPersonalProfile)


                    ' call the serialization method. It accepts an arraylist object with your objects
                    ' and the file path of the profile file.
                    Call serializeClass(arrayPersonalProfiles, strProfileFilePath)


                    ' Shows a short confirmation. The 400 ms sleep below blocks the UI thread, so
                    ' the forced render pass is what makes the notice visible before it closes.
                    Dim winDataSaved As New winAddedProfile


                    winDataSaved.Show()
                    ' Lets the notice render before the sleep below.
                    Dispatcher.Invoke(New Action(Sub() winDataSaved.UpdateLayout()), System.Windows.Threading.DispatcherPriority.Render)

                    System.Threading.Thread.Sleep(400)

                    winDataSaved.Close()

                    Call clearTextBoxes()

                    ' The list window is rebound before its data is refreshed, so it picks up the
                    ' newly saved profile.
                    cApplicationWindows.winViewPersonalProfiles.setListViewBindings()

                    cApplicationWindows.winViewPersonalProfiles.refreshDataSource()

                Else


                    MessageBox.Show("Birth date has to be a valid date")

                End If

            Else


                MessageBox.Show("Numeric data has to be numerical")

            End If

        Else

            MessageBox.Show("Data can not be left empty")

        End If


    End Sub

    ''' <summary>
    ''' Closing triggers winAddPersonalInfomation_Closing, which refreshes the list window.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles btnCancel.Click


        Me.Close()

    End Sub


    ''' <summary>
    ''' Runs on every close, whether from Cancel or the title bar, so the list window is refreshed
    ''' even if nothing was saved.
    ''' </summary>
    Private Sub winAddPersonalInfomation_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        cApplicationWindows.winViewPersonalProfiles.setListViewBindings()
        cApplicationWindows.winViewPersonalProfiles.refreshDataSource()

        ' Clears the shared reference so it no longer points at this closing window.
        cApplicationWindows.winAddPersonalProfile = Nothing


    End Sub
    ''' <summary>
    ''' Resets each combo box to its first item and blanks every input. Focus goes back to the first
    ''' name box, ready for the next entry.
    ''' </summary>
    Public Sub clearTextBoxes()

        cbBloodType.SelectedIndex = 0
        cbEyeColor.SelectedIndex = 0
        cbGender.SelectedIndex = 0
        cbHairColor.SelectedIndex = 0

        txtFirstName.Focus()

        txtFirstName.Text = ""
        txtLastName.Text = ""
        txtStreetName.Text = ""
        txtCity.Text = ""
        txtState.Text = ""
        msktxtZipCode.Text = ""
        msktxtPhoneNumber.Text = ""
        msktxtBirthDate.Text = ""
        txtWeight.Text = ""
        msktxtHeight.Text = ""
        txtMedicalConditions.Text = ""

    End Sub

    ''' <summary>
    ''' Has no body, so this Loaded event does nothing here. The combo boxes are filled in
    ''' winAddPersonalData_Loaded.
    ''' </summary>
    Private Sub winAddPersonalData_Loaded_1(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles winAddPersonalData.Loaded

    End Sub
End Class

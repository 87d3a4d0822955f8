' Loads saved profiles from a file into an ArrayList that is bound to the list view, and lets the
' user add, delete or close. A deletion removes the selected item from the in-memory list,
' rewrites the profile file from what remains, briefly shows a notice window and then refreshes
' the view. The add window sits in a shared slot on cApplicationWindows; it is created on first
' use and closed whenever this window closes.
Imports System.IO
Imports System.Windows.Controls
Imports System.Windows.Data
Imports System.Windows
Imports System.Threading
Imports System.Diagnostics.CodeAnalysis

Partial Public Class winViewProfiles
    ''' <summary>
    ''' Deletion relies on the list view's SelectedIndex matching the item's position in this list.
    ''' </summary>
    Dim arrlstProfiles As ArrayList

    Private Sub winProfiles_Loaded(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles Me.Loaded
        Call Me.setListViewBindings()
        setStartupForm(Me)
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles btnAdd.Click
        ' An existing add window is reused, and a new one is created only while the slot is
        ' Nothing.
        If cApplicationWindows.winAddPersonalProfile Is Nothing Then
            cApplicationWindows.winAddPersonalProfile = New winAddPersonalInfomation
        End If
        cApplicationWindows.winAddPersonalProfile.Show()
        cApplicationWindows.winAddPersonalProfile.Focus()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles btnDelete.Click
        ' With no row selected, SelectedIndex is -1 and the button does nothing.
        If Me.lstvProfiles.SelectedIndex >= 0 Then
            Dim msgbxResult As MessageBoxResult = MessageBox.Show("Do you wanna delete this profile?", "Deleting", MessageBoxButton.OKCancel, MessageBoxImage.Exclamation, MessageBoxResult.OK)

            If msgbxResult = MessageBoxResult.OK Then
                arrlstProfiles.RemoveAt(Me.lstvProfiles.SelectedIndex)

                ' The two branches differ only in deleting an existing file first, and both
                ' rewrite the file from the remaining list.
                If System.IO.File.Exists(strProfileFilePath) Then
                    File.Delete(strProfileFilePath)
                    Call serializeClass(arrlstProfiles, strProfileFilePath)
                    Dim w As New winDelete
                    w.Show()
                    ' Invoking at Render priority lets pending rendering finish, so the notice is
                    ' drawn before the thread sleeps.
                    Dispatcher.Invoke(New Action(Sub() w.UpdateLayout()), System.Windows.Threading.DispatcherPriority.Render)
                    ' The notice renders, then stays up for 400 ms, and this window takes no input meanwhile.
                    Thread.Sleep(400)
                    w.Close()
                    ' The refresh is needed because an ArrayList raises no change notifications
                    ' for the bound view.
                    Call Me.refreshDataSource()
                Else
                    Call serializeClass(arrlstProfiles, strProfileFilePath)
                    Dim w As New winDelete
                    w.Show()
                    Dispatcher.Invoke(New Action(Sub() w.UpdateLayout()), System.Windows.Threading.DispatcherPriority.Render)
                    Thread.Sleep(400)
                    w.Close()
                    Call Me.refreshDataSource()
                End If
            End If
        End If
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles btnExit.Click
        If cApplicationWindows.winAddPersonalProfile IsNot Nothing Then
            cApplicationWindows.winAddPersonalProfile.Close()
            Me.Close()
        Else
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Any route that closes this window also closes the add window.
    ''' </summary>
    Private Sub winViewProfiles_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If cApplicationWindows.winAddPersonalProfile IsNot Nothing Then
            cApplicationWindows.winAddPersonalProfile.Close()
        End If
    End Sub

    Public Sub setListViewBindings()
        ' Replaces the list with a freshly deserialized one and rebinds it.
        Me.arrlstProfiles = deSerializeClass(strProfileFilePath)
        Me.lstvProfiles.DataContext = Me.arrlstProfiles
    End Sub

    Public Sub refreshDataSource()
        CollectionViewSource.GetDefaultView(Me.arrlstProfiles).Refresh()
    End Sub
End Class

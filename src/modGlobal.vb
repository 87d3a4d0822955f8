''' <summary>
''' Module for storing global variables
''' </summary>
''' <remarks></remarks>
Module modGlobal

    Public strProfileFilePath As String = "PersonalProfile.bin"

    Public Sub setStartupForm(ByVal form As winViewProfiles)
        cApplicationWindows.winViewPersonalProfiles = form
    End Sub

    ''Class which contains all the application windows
    Public Class cApplicationWindows
        Public Shared winAddPersonalProfile As winAddPersonalInfomation
        Public Shared winViewPersonalProfiles As winViewProfiles
    End Class

End Module

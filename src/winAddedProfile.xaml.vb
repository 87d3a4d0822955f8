''' <summary>
''' Name and namespace must match x:Class; XAML supplies TextBlock1 and layout.
''' </summary>
Class winAddedProfile

End Class

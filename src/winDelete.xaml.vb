''' <summary>
''' Interaction logic for winDelete.xaml
''' </summary>
Partial Public Class winDelete

End Class

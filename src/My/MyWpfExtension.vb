#If _MyType <> "Empty" Then

Namespace My
    ''' <summary>
    ''' Module used to define the properties that are available in the My Namespace for WPF projects.
    ''' </summary>
    ''' <remarks></remarks>
    <Global.Microsoft.VisualBasic.HideModuleName()> _
    Module MyWpfExtension
        ''' <summary>
        ''' Each provider backs one of the properties below, which return whatever its GetInstance
        ''' yields rather than creating a new object on each read.
        ''' </summary>
        Private s_Computer As New MyProject.ThreadSafeObjectProvider(Of Global.Microsoft.VisualBasic.Devices.Computer)
        Private s_User As New MyProject.ThreadSafeObjectProvider(Of Global.Microsoft.VisualBasic.ApplicationServices.User)
        Private s_Log As New MyProject.ThreadSafeObjectProvider(Of Global.Microsoft.VisualBasic.Logging.Log)
        Private s_Windows As New MyProject.ThreadSafeObjectProvider(Of MyWindows)
        ''' <summary>
        ''' Returns information about the host computer.
        ''' </summary>
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
        Friend ReadOnly Property Computer() As Global.Microsoft.VisualBasic.Devices.Computer
            Get
                Return s_Computer.GetInstance()
            End Get
        End Property
        ''' <summary>
        ''' Returns information for the current Web user.
        ''' </summary>
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
        Friend ReadOnly Property User() As Global.Microsoft.VisualBasic.ApplicationServices.User
            Get
                Return s_User.GetInstance()
            End Get
        End Property
        ''' <summary>
        ''' Returns application Log object.
        ''' </summary>
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
        Friend ReadOnly Property Log() As Global.Microsoft.VisualBasic.Logging.Log
            Get
                Return s_Log.GetInstance()
            End Get
        End Property
        ''' <summary>
        ''' Returns an instance of the Application.
        ''' </summary>
        Friend ReadOnly Property Application() As Global.PersonProfile.Application
            Get
                ' The cast assumes the running WPF application object is of type
                ' PersonProfile.Application; another application type raises InvalidCastException,
                ' while a Nothing Current yields Nothing.
                Return CType(Global.System.Windows.Application.Current, Global.PersonProfile.Application)
            End Get
        End Property

        ''' <summary>
        ''' Provides access to WPF windows added to this project.
        ''' </summary>
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
        Friend ReadOnly Property Windows() As MyWindows
            <Global.System.Diagnostics.DebuggerHidden()> _
            Get
                Return s_Windows.GetInstance()
            End Get
        End Property

        ''' <summary>
        ''' Provides access to WPF windows added to this project. 
        ''' </summary>
        ''' <remarks></remarks>
        <Global.Microsoft.VisualBasic.MyGroupCollection( _
                "System.Windows.Window", "Create__Instance__", "Dispose__Instance__", "My.MyWpfExtenstionModule.Windows")> _
                <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)> _
                Friend NotInheritable Class MyWindows

            ''' <summary>
            ''' ThreadStatic gives each thread its own table, which starts as Nothing on every new
            ''' thread; that is why the table is created lazily below instead of here.
            ''' </summary>
            <ThreadStatic()> Private Shared s_WindowBeingCreated As Hashtable

            ''' <summary>
            ''' The MyGroupCollection attribute on the class names this method as the creation
            ''' routine and Dispose__Instance__ as the disposal routine for System.Windows.Window
            ''' types.
            ''' </summary>
            <Global.System.Diagnostics.DebuggerHidden()> _
            Private Shared Function Create__Instance__(Of T As {Global.System.Windows.Window, New})(ByVal instance As T) As T
                ' A non-Nothing instance is returned unchanged, so a window is built only on first
                ' use or after it has been disposed.
                If instance Is Nothing Then
                    If s_WindowBeingCreated IsNot Nothing Then
                        ' The key marks a type whose constructor is currently running on this
                        ' thread; if that constructor reaches the same window through My.Windows,
                        ' this call throws instead of recursing into a second construction.
                        If s_WindowBeingCreated.ContainsKey(GetType(T)) Then
                            Throw New InvalidOperationException("The window cannot be accessed via My.Windows from the Window constructor.")
                        End If
                    Else
                        s_WindowBeingCreated = New Hashtable()
                    End If
                    ' Add cannot meet a duplicate key here, because the ContainsKey test above has
                    ' already thrown for that case.
                    s_WindowBeingCreated.Add(GetType(T), Nothing)
                    Dim window As New T()
                    ' Removing the key once construction returns lets later calls on this thread
                    ' build the same window type again, for example after Dispose__Instance__ has
                    ' cleared it.
                    s_WindowBeingCreated.Remove(GetType(T))
                    Return window
                End If
                Return instance
            End Function

            <Global.System.Diagnostics.DebuggerHidden()> _
            Private Sub Dispose__Instance__(Of T As Global.System.Windows.Window)(ByRef instance As T)
                ' ByRef lets this clear the caller's own reference, so the next access goes
                ' through Create__Instance__ and gets a new window.
                instance = Nothing
            End Sub

            <Global.System.Diagnostics.DebuggerHidden()> _
            <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)> _
            Public Sub New()
                ' Public construction is hidden from the editor, so callers normally reach this
                ' object through the Windows property.
                MyBase.New()
            End Sub

            <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)> _
            Public Overrides Function Equals(ByVal o As Object) As Boolean
                ' This and the other overrides below only forward to the base class; they exist to
                ' carry the EditorBrowsable attribute that hides them from IntelliSense.
                Return MyBase.Equals(o)
            End Function
            <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)> _
             Public Overrides Function GetHashCode() As Integer
                Return MyBase.GetHashCode
            End Function
            <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)> _
            Friend Overloads Function [GetType]() As Global.System.Type
                ' Overloads hides Object.GetType for callers that see this member, but it still
                ' reports MyWindows, the same type the base method would give.
                Return GetType(MyWindows)
            End Function
            <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)> _
            Public Overrides Function ToString() As String
                Return MyBase.ToString
            End Function

        End Class

    End Module

End Namespace

#End If

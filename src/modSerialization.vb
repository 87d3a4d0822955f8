Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary

''' <summary>
''' Module which serialize and deserialize personal profiles
''' </summary>
''' <remarks></remarks>
Module modSerialization

    ''' <summary>
    ''' Class for serializing an Array List
    ''' </summary>
    ''' <param name="arrayListToSerialize"></param>
    ''' <param name="fileName"></param>
    ''' <remarks></remarks>
    Public Sub serializeClass(ByVal arrayListToSerialize As ArrayList, ByVal fileName As String)
        Dim personalProfileReturned As ArrayList
        Dim binaryFormatter As BinaryFormatter = New BinaryFormatter()
        Dim streamOpenFile As FileStream

        ' Check if File Already Exists, then Append Data
        If File.Exists(fileName) Then

            personalProfileReturned = deSerializeClass(fileName)
            ' Save the Previous Objects as well
            For i As Integer = 0 To arrayListToSerialize.Count - 1
                personalProfileReturned.Add(arrayListToSerialize(i))
            Next
            streamOpenFile = File.Open(fileName, FileMode.Create, FileAccess.Write, FileShare.None)
            binaryFormatter.Serialize(streamOpenFile, personalProfileReturned)
            streamOpenFile.Close()

        Else

            ' Create a FileStream that will write data to file
            streamOpenFile = File.Open(fileName, FileMode.Create, FileAccess.Write, FileShare.None)
            ' Serialize the Array List to disk
            binaryFormatter.Serialize(streamOpenFile, arrayListToSerialize)
            streamOpenFile.Close()

        End If

    End Sub

    ''' <summary>
    ''' Class used to deserialize a profile file
    ''' </summary>
    ''' <param name="fileName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function deSerializeClass(ByVal fileName As String) As ArrayList
        Dim returnedArrayList As ArrayList
        Dim binaryFormatter As BinaryFormatter = New BinaryFormatter()

        ' No file yet means no profiles saved yet
        If Not File.Exists(fileName) Then Return New ArrayList

        'Read the Data back from the File
        ' The FileStream will be closed when done

        Dim streamOpenFile As FileStream = New FileStream(fileName, FileMode.Open, FileAccess.Read)

        returnedArrayList = CType(binaryFormatter.Deserialize(streamOpenFile), ArrayList)

        streamOpenFile.Close()

        Return returnedArrayList

    End Function

End Module

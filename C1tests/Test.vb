Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.Runtime.CompilerServices
Imports System.Windows

Partial Public Class Test
    Public Sub Export()
    End Sub

    ''' <summary>
    ''' ReadOnly fixes the collection reference for each Test instance, so callers can change only
    ''' its items, which ObservableCollection reports through its own change events.
    ''' </summary>
    Public ReadOnly Property Names As New System.Collections.ObjectModel.ObservableCollection(Of Name)

    ''' <summary>
    ''' Each Test starts with its own Joe Smith name, and unlike TestDate, replacing it raises no
    ''' PropertyChanged.
    ''' </summary>
    Public Property Name As Name = New Name() With {.FirstName = "Joe", .LastName = "Smith"}
End Class

Public Class Name
    Public Property FirstName As String
    Public Property LastName As String

    Public Overrides Function ToString() As String
        ' A Nothing part becomes empty text: FirstName "Joe" with LastName Nothing gives "Joe ".
        Return $"{FirstName} {LastName}"
    End Function
End Class

Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.Runtime.CompilerServices
Imports System.Windows

Public Class MainWindow

End Class
Public Class Test
    Implements INotifyPropertyChanged
    Public Sub Export()
    End Sub

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    Public ReadOnly Property Names As New System.Collections.ObjectModel.ObservableCollection(Of Name)

    Public Property Name As Name = New Name() With {.FirstName = "Joe", .LastName = "Smith"}

    ''' <summary>
    ''' The attribute finds ValidationTest by name on Test, so renaming that method breaks
    ''' validation; it must stay Public Shared.
    ''' </summary>
    <CustomValidation(GetType(Test), "ValidationTest")>
    Public Property TestDate As Date?

    Public Shared Function ValidationTest(Value As Date?, context As ValidationContext) As ValidationResult
        Return ValidationResult.Success
    End Function
End Class

Public Class Name
    Public Property FirstName As String
    Public Property LastName As String

    Public Overrides Function ToString() As String
        ' A Nothing part becomes empty text: FirstName "Joe" with LastName Nothing gives "Joe ".
        Return $"{FirstName} {LastName}"
    End Function
End Class

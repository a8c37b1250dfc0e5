' Sets up the main window from its XAML, and defines a Test object holding an optional date that
' notifies bound views on each change; its CustomValidation attribute sends the value to the
' shared ValidationTest method, which a DataAnnotations validator calls to report an error while
' no date is set.
Imports System.Windows
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations


Partial Public Class MainWindow
    Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
    End Sub

End Class

Partial Public Class Test
    Implements INotifyPropertyChanged

    Sub New()

    End Sub

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    Private _testDate As DateTime? = Nothing
    <CustomValidation(GetType(Test), "ValidationTest")>
    Public Property TestDate As DateTime?
        Get
            Return _testDate
        End Get
        Set(value As DateTime?)
            _testDate = value
            ' Raised on every set, even when the value is unchanged, so bindings re-read TestDate
            ' each time.
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("TestDate"))
        End Set
    End Property

    Public Shared Function ValidationTest(Value As DateTime?, context As ValidationContext) As ValidationResult
        ' An empty value yields the "Date!!" error, and any date at all passes.
        If (Not Value.HasValue) Then
            Return New ValidationResult("Date!!")
        End If
        Return ValidationResult.Success
    End Function

End Class

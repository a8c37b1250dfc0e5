Imports System.ComponentModel.DataAnnotations
Imports Xunit

Public Class TestTests
    <Fact>
    Public Sub TestDateIsValidOnlyOnceSet()
        Dim t As New Test()
        Dim results As New List(Of ValidationResult)
        ' True for validateAllProperties is needed, since without it Validator checks only
        ' Required attributes and the CustomValidation on TestDate would not run; a fresh Test has
        ' TestDate Nothing, giving exactly one error.
        Assert.False(Validator.TryValidateObject(t, New ValidationContext(t), results, True))
        Assert.Equal("Date!!", Assert.Single(results).ErrorMessage)
        ' Any non-Nothing date passes, because ValidationTest checks only HasValue.
        t.TestDate = #2026-12-15#
        Assert.True(Validator.TryValidateObject(t, New ValidationContext(t), Nothing, True))
    End Sub

    <Fact>
    Public Sub EachTestDateSetRaisesPropertyChanged()
        Dim t As New Test()
        Dim names As New List(Of String)
        AddHandler t.PropertyChanged, Sub(sender, e) names.Add(e.PropertyName)
        t.TestDate = #2026-12-15#
        ' Setting the same value again must still raise the event, so two names are expected.
        t.TestDate = #2026-12-15#
        Assert.Equal({"TestDate", "TestDate"}, names)
    End Sub

    <Fact>
    Public Sub NameShowsFirstAndLastName()
        Assert.Equal("Joe Smith", New Test().Name.ToString())
        Assert.Equal("Joe ", New Name With {.FirstName = "Joe"}.ToString())
    End Sub
End Class

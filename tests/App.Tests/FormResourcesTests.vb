Imports System.Drawing
Imports System.Reflection
Imports System.Resources
Imports Xunit.Abstractions

Public Class FormResourcesTests
    Private ReadOnly output As ITestOutputHelper

    Public Sub New(output As ITestOutputHelper)
        Me.output = output
    End Sub

    ' Creates every form of the program and fails where one can't find, read or cast a resource it asks
    ' for, or where an image of ImageResources is missing. Other errors of a form's start are only written out.
    <Fact>
    Public Sub EveryFormOpensWithItsResources()
        Dim missing As New List(Of String)
        Dim app = GetType(ImageResources).Assembly
        For Each formType In app.GetTypes().Where(Function(t) GetType(Form).IsAssignableFrom(t) AndAlso Not t.IsAbstract AndAlso
                                                              t.GetConstructor(Type.EmptyTypes) IsNot Nothing).OrderBy(Function(t) t.Name)
            Try
                CType(Activator.CreateInstance(formType), Form).Dispose()
            Catch ex As Exception
                Dim cause = If(TypeOf ex Is TargetInvocationException, ex.InnerException, ex)
                Dim message = formType.Name & ": " & cause.GetType().Name & ": " & cause.Message
                If TypeOf cause Is MissingManifestResourceException OrElse TypeOf cause Is InvalidCastException OrElse
                   ("" & cause.StackTrace).Contains("System.Resources.") Then missing.Add(message) Else output.WriteLine(message)
            End Try
        Next
        For Each image In GetType(ImageResources).GetProperties(BindingFlags.Static Or BindingFlags.NonPublic).Where(Function(p) p.PropertyType Is GetType(Bitmap))
            If image.GetValue(Nothing) Is Nothing Then missing.Add("ImageResources." & image.Name)
        Next
        Assert.Empty(missing)
    End Sub
End Class

Imports Xunit

''' <summary>The jobs of the window's buttons, each clicked as a user clicks it.</summary>
Public Class ButtonTests
    Inherits FormTest

    <Fact>
    Public Sub OpensInStartState()
        Assert.True(Pet.Button2.Visible AndAlso Pet.Button4.Visible AndAlso Pet.Button5.Visible)
        Assert.False(Pet.Button1.Visible OrElse Pet.Button3.Visible OrElse Pet.Button6.Visible OrElse Pet.TextBox1.Visible OrElse Pet.Label2.Visible)
        Assert.False(Pet.Timer1.Enabled)
    End Sub
End Class

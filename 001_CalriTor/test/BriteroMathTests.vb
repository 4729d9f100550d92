Imports CalriTor
Imports Xunit

Public Class BriteroMathTests

    <Fact>
    Public Sub EvaluateWorksOutSums()
        Assert.Equal(3.0, BriteroMath.Evaluate("1+2"))
        Assert.Equal(18.0, BriteroMath.Evaluate("2*3^2"))
        Assert.Equal(1.0, BriteroMath.Evaluate("sin(90)", False), 10)
        Assert.Equal(0.0, BriteroMath.Evaluate(""))
    End Sub

End Class

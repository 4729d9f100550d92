Imports CalriTor
Imports Xunit

Public Class BriteroMathTests

    <Fact>
    Public Sub EvaluateWorksOutSums()
        Assert.Equal(3.0, BriteroMath.Evaluate("1+2"))
        ' 2*3^2 gives 18 only if the power is taken first: 3^2 = 9, then 2*9 = 18, where left to
        ' right would give 36.
        Assert.Equal(18.0, BriteroMath.Evaluate("2*3^2"))
        ' False selects degrees. The third argument makes Assert.Equal compare to 10 decimal
        ' places, since sin of a converted angle is not exactly 1.
        Assert.Equal(1.0, BriteroMath.Evaluate("sin(90)", False), 10)
        Assert.Equal(0.0, BriteroMath.Evaluate(""))
    End Sub

    <Fact>
    Public Sub SignsBetweenOperatorsKeepTheirMeaning()
        ' A sign right after an operator belongs to the number after it: 5+-2 is 5+(-2) = 3, and
        ' 1-2*-3 is 1-(-6) = 7.
        Assert.Equal(3.0, BriteroMath.Evaluate("5+-2"))
        Assert.Equal(3.0, BriteroMath.Evaluate("5-+2"))
        Assert.Equal(7.0, BriteroMath.Evaluate("5--2"))
        Assert.Equal(3.0, BriteroMath.Evaluate("--3"))
        Assert.Equal(-8.0, BriteroMath.Evaluate("-5-3"))
        Assert.Equal(-6.0, BriteroMath.Evaluate("-2*3"))
        Assert.Equal(7.0, BriteroMath.Evaluate("1-2*-3"))
    End Sub

    <Fact>
    Public Sub ReductionOrderGivesTheUsualResults()
        ' Same-level operators go left to right: 3-2+1 is (3-2)+1 = 2, where 3-(2+1) would give 0.
        Assert.Equal(2.0, BriteroMath.Evaluate("3-2+1"))
        Assert.Equal(2.0, BriteroMath.Evaluate("1-2+3"))
        Assert.Equal(6.0, BriteroMath.Evaluate("10-2-3+1"))
        Assert.Equal(-5.0, BriteroMath.Evaluate("3-2*4"))
        Assert.Equal(-1.0, BriteroMath.Evaluate("3-2^2"))
        Assert.Equal(8.0, BriteroMath.Evaluate("2^2+2^2"))
        Assert.Equal(2.0, BriteroMath.Evaluate("4^0.5"))
        Assert.Equal(8.0, BriteroMath.Evaluate("8/2*2"))
    End Sub

    <Fact>
    Public Sub EachStepRewritesOnlyItsOwnOperands()
        ' Each sum repeats the first operation's text inside the second (2^2 within 12^2), so
        ' 4+144 = 148 comes out only if a step changes its own operands and not that matching
        ' tail.
        Assert.Equal(148.0, BriteroMath.Evaluate("2^2+12^2"))
        Assert.Equal(42.0, BriteroMath.Evaluate("2*3+12*3"))
        Assert.Equal(13.0, BriteroMath.Evaluate("8/2+18/2"))
        Assert.Equal(16.0, BriteroMath.Evaluate("1+2+11+2"))
        Assert.Equal(-12.0, BriteroMath.Evaluate("2-1-12-1"))
    End Sub

    <Fact>
    Public Sub ResultsWithAnExponentAreReadOn()
        ' 1/100000 is written 1E-05 as a Double, so the sum 1.00001 needs that form read as a
        ' number in the next step.
        Assert.Equal(1.00001, BriteroMath.Evaluate("1/100000+1"), 10)
        Assert.Equal(1.0E+16, BriteroMath.Evaluate("10^16+1"))
    End Sub

    <Fact>
    Public Sub BracketsAreWorkedOutFirst()
        Assert.Equal(4.0, BriteroMath.Evaluate("(0-2)^2"))
        Assert.Equal(-1.0, BriteroMath.Evaluate("2+(0-3)"))
        Assert.Equal(9.0, BriteroMath.Evaluate("(1+(2))*3"))
    End Sub

    <Fact>
    Public Sub TrigonometryFollowsTheAngleMode()
        Assert.Equal(1.0, BriteroMath.Evaluate("sin(PI/2)", True), 10)
        ' In radians sin(90) is about 0.894, so it must differ from 1.
        Assert.NotEqual(1.0, BriteroMath.Evaluate("sin(90)", True), 10)
        Assert.Equal(-1.0, BriteroMath.Evaluate("cos(180)", False), 10)
        Assert.Equal(1.0, BriteroMath.Evaluate("tan(45)", False), 10)
        ' Math.E joined as text keeps limited digits, hence the 10-place comparison.
        Assert.Equal(1.0, BriteroMath.Evaluate("log(" & Math.E & ")"), 10)
    End Sub

    <Fact>
    Public Sub UnreadableInputGivesZero()
        Assert.Equal(0.0, BriteroMath.Evaluate("abc"))
        Assert.Equal(0.0, BriteroMath.Evaluate("1+"))
    End Sub

End Class

' Computes summary statistics of a sample of doubles. GAuss returns a four-element array holding
' mean, sample standard deviation, minimum and maximum in that order.
Imports System.Math

Public Class rapport

    Public Shared Function GAuss(ByVal Xi As Double()) As Array
        Dim S As Double = 0.0
        Dim Xbarre As Double = 0.0
        Dim result(3) As Double
        Dim SCratch As Double = 0
        ' An empty sample returns all zeros instead of dividing by a zero length.
        If Xi.Length = 0 Then
            result(0) = 0.0
            result(1) = 0.0
            result(2) = 0.0
            result(3) = 0.0
            Return result
        End If
        Dim XMax As Double = Xi(0)
        Dim XMin As Double = Xi(0)
        For index = 0 To Xi.Length - 1
            If Xi(index) > XMax Then XMax = Xi(index)
            If Xi(index) < XMin Then XMin = Xi(index)
            Xbarre += Xi(index)
        Next
        Xbarre /= Xi.Length
        result(0) = Xbarre
        ' A single value has no spread, and the n-1 divisor below would be zero.
        If Xi.Length = 1 Then
            S = 0.0
        Else
            For index = 0 To Xi.Length - 1
                SCratch = (Xi(index) - Xbarre)
                SCratch = Pow(SCratch, 2)
                S += SCratch
            Next
            ' Divides by n-1, then takes the square root; for 2 and 4 the mean is 3 and S =
            ' sqrt(2/1) ≈ 1.414.
            S = S / (Xi.Length - 1)
            S = Pow(S, 0.5)
        End If
        result(0) = Xbarre
        result(1) = S
        result(2) = XMin
        result(3) = XMax
        Return result
    End Function
End Class

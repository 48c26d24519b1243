''' <summary>
''' Computes a target size from a source size in one of two modes, chosen by whichever property was
''' set last: setting multiple selects scaling and setting specifiedsize selects a fixed size. In
''' fixed mode, calculateSize turns the specified size to match the source's orientation, so a
''' taller-than-wide source gets the larger value as height; 800x600 with a 300x400 source gives 600
''' wide, 800 high. In scaling mode each side is multiplied and rounded by CInt; with neither
''' property set, multiple is 0, giving 0x0.
''' </summary>
Public Class BitmapSizeHelper
    Private mSpecifiedSize As Size
    Private mDblmultiple As Double
    Private mIsSizeSpecified As Boolean

    Public Property multiple() As Double
        Get
            Return mDblmultiple
        End Get
        Set(ByVal value As Double)
            mDblmultiple = value
            mIsSizeSpecified = False
        End Set
    End Property

    Public Property specifiedsize() As Size
        Get
            Return mSpecifiedSize
        End Get
        Set(ByVal value As Size)
            mSpecifiedSize = value
            mIsSizeSpecified = True
        End Set
    End Property

    Public Function calculateSize(ByVal originSize As Size) As Size
        Dim returnsize As Size
        If mIsSizeSpecified Then

            If originSize.Height > originSize.Width Then
                returnsize.Height = Math.Max(mSpecifiedSize.Width, mSpecifiedSize.Height)
                returnsize.Width = Math.Min(mSpecifiedSize.Width, mSpecifiedSize.Height)
            Else
                returnsize.Height = Math.Min(mSpecifiedSize.Width, mSpecifiedSize.Height)
                returnsize.Width = Math.Max(mSpecifiedSize.Width, mSpecifiedSize.Height)
            End If
        Else
            returnsize.Height = CInt(originSize.Height * mDblmultiple)
            returnsize.Width = CInt(originSize.Width * mDblmultiple)
        End If

        Return returnsize
    End Function
End Class

''' <summary>
''' Builds the six clipping planes of the current OpenGL view and tests points and spheres against
''' them. calculatefrustum reads the projection and modelview matrices and multiplies them. It then
''' pulls out each plane and normalizes it into the shared frustum table, which PointInFrustum and
''' SphereInFrustum only read. calculatefrustum must therefore run after a frame's view matrices are
''' set and before any test, or the tests use an earlier view's planes.
''' </summary>
Friend Class CFrustum
    Private Const Right_Renamed As Short = 0
    Private Const Left_Renamed As Short = 1
    Private Const bottom As Short = 2
    Private Const Top As Short = 3
    Private Const BACK As Short = 4
    Private Const FRONT As Short = 5

    Private Const A As Short = 0
    Private Const b As Short = 1
    Private Const C As Short = 2
    Private Const D As Short = 3

    ''' <summary>
    ''' Plane table indexed by the side constants 0 to 5 and the coefficient constants A to D, each
    ''' row giving Ax+By+Cz+D, which is positive on the inner side; only indices up to 5 and 3 are
    ''' used.
    ''' </summary>
    Private frustum(6, 4) As Double

    Public Sub calculatefrustum()
        ' OpenGL fills 16 floats in column-major order starting at element 0, so index 16 of each
        ' array stays unused.
        Dim proj(16) As Single ' These will hold the projection and 
        Dim modl(16) As Single ' modelview matrix	

        Dim clip(16) As Single 'This will hold the clipping planes         

        Dim t As Double

        Tao.OpenGl.Gl.glGetFloatv(Tao.OpenGl.Gl.GL_PROJECTION_MATRIX, proj(0))
        Tao.OpenGl.Gl.glGetFloatv(Tao.OpenGl.Gl.GL_MODELVIEW_MATRIX, modl(0))
        ' the projection matrix and the modelview matrix can be joined to 
        ' retrieve the View matrix. collapse these two matrices together	
        clip(0) = modl(0) * proj(0) + modl(1) * proj(4) + modl(2) * proj(8) + modl(3) * proj(12)
        ' Each clip(4i+j) sums modl(4i+k)*proj(4k+j) over k. In column-major storage this is the
        ' projection times the modelview, so clip maps object coordinates straight to clip space;
        ' clip(0) is the same sum for i=0, j=0.
        clip(1) = modl(0) * proj(1) + modl(1) * proj(5) + modl(2) * proj(9) + modl(3) * proj(13)
        clip(2) = modl(0) * proj(2) + modl(1) * proj(6) + modl(2) * proj(10) + modl(3) * proj(14)
        clip(3) = modl(0) * proj(3) + modl(1) * proj(7) + modl(2) * proj(11) + modl(3) * proj(15)

        clip(4) = modl(4) * proj(0) + modl(5) * proj(4) + modl(6) * proj(8) + modl(7) * proj(12)
        clip(5) = modl(4) * proj(1) + modl(5) * proj(5) + modl(6) * proj(9) + modl(7) * proj(13)
        clip(6) = modl(4) * proj(2) + modl(5) * proj(6) + modl(6) * proj(10) + modl(7) * proj(14)
        clip(7) = modl(4) * proj(3) + modl(5) * proj(7) + modl(6) * proj(11) + modl(7) * proj(15)

        clip(8) = modl(8) * proj(0) + modl(9) * proj(4) + modl(10) * proj(8) + modl(11) * proj(12)
        clip(9) = modl(8) * proj(1) + modl(9) * proj(5) + modl(10) * proj(9) + modl(11) * proj(13)
        clip(10) = modl(8) * proj(2) + modl(9) * proj(6) + modl(10) * proj(10) + modl(11) * proj(14)
        clip(11) = modl(8) * proj(3) + modl(9) * proj(7) + modl(10) * proj(11) + modl(11) * proj(15)

        clip(12) = modl(12) * proj(0) + modl(13) * proj(4) + modl(14) * proj(8) + modl(15) * proj(12)
        clip(13) = modl(12) * proj(1) + modl(13) * proj(5) + modl(14) * proj(9) + modl(15) * proj(13)
        clip(14) = modl(12) * proj(2) + modl(13) * proj(6) + modl(14) * proj(10) + modl(15) * proj(14)
        clip(15) = modl(12) * proj(3) + modl(13) * proj(7) + modl(14) * proj(11) + modl(15) * proj(15)


        ' Extract the numbers for the RIGHT plane
        frustum(Right_Renamed, A) = clip(3) - clip(0)
        ' Element 4c+r is row r of column c, so each plane is row 3 plus or minus row 0, 1 or 2,
        ' read across the four columns. With both matrices set to identity, RIGHT becomes A=-1,
        ' B=0, C=0, D=1, i.e. -x+1, which is positive only while x<1.
        frustum(Right_Renamed, b) = clip(7) - clip(4)
        frustum(Right_Renamed, C) = clip(11) - clip(8)
        frustum(Right_Renamed, D) = clip(15) - clip(12)

        ' Normalize the result
        t = System.Math.Sqrt(frustum(Right_Renamed, A) * frustum(Right_Renamed, A) + frustum(Right_Renamed, b) * frustum(Right_Renamed, b) + frustum(Right_Renamed, C) * frustum(Right_Renamed, C))
        ' Dividing all four coefficients by the normal's length turns a plane value into a signed
        ' distance, which SphereInFrustum compares against the radius; in the identity example t
        ' is 1 and nothing changes.
        frustum(Right_Renamed, A) = frustum(Right_Renamed, A) / t
        frustum(Right_Renamed, b) = frustum(Right_Renamed, b) / t
        frustum(Right_Renamed, C) = frustum(Right_Renamed, C) / t
        frustum(Right_Renamed, D) = frustum(Right_Renamed, D) / t

        ' Extract the numbers for the LEFT plane 
        frustum(Left_Renamed, A) = clip(3) + clip(0)
        frustum(Left_Renamed, b) = clip(7) + clip(4)
        frustum(Left_Renamed, C) = clip(11) + clip(8)
        frustum(Left_Renamed, D) = clip(15) + clip(12)

        ' Normalize the result
        t = System.Math.Sqrt(frustum(Left_Renamed, A) * frustum(Left_Renamed, A) + frustum(Left_Renamed, b) * frustum(Left_Renamed, b) + frustum(Left_Renamed, C) * frustum(Left_Renamed, C))
        frustum(Left_Renamed, A) = frustum(Left_Renamed, A) / t
        frustum(Left_Renamed, b) = frustum(Left_Renamed, b) / t
        frustum(Left_Renamed, C) = frustum(Left_Renamed, C) / t
        frustum(Left_Renamed, D) = frustum(Left_Renamed, D) / t

        ' Extract the BOTTOM plane
        frustum(bottom, A) = clip(3) + clip(1)
        frustum(bottom, b) = clip(7) + clip(5)
        frustum(bottom, C) = clip(11) + clip(9)
        frustum(bottom, D) = clip(15) + clip(13)

        ' Normalize the result
        t = System.Math.Sqrt(frustum(bottom, A) * frustum(bottom, A) + frustum(bottom, b) * frustum(bottom, b) + frustum(bottom, C) * frustum(bottom, C))
        frustum(bottom, A) = frustum(bottom, A) / t
        frustum(bottom, b) = frustum(bottom, b) / t
        frustum(bottom, C) = frustum(bottom, C) / t
        frustum(bottom, D) = frustum(bottom, D) / t

        ' Extract the TOP plane
        frustum(Top, A) = clip(3) - clip(1)
        frustum(Top, b) = clip(7) - clip(5)
        frustum(Top, C) = clip(11) - clip(9)
        frustum(Top, D) = clip(15) - clip(13)

        ' Normalize the result
        t = System.Math.Sqrt(frustum(Top, A) * frustum(Top, A) + frustum(Top, b) * frustum(Top, b) + frustum(Top, C) * frustum(Top, C))
        frustum(Top, A) = frustum(Top, A) / t
        frustum(Top, b) = frustum(Top, b) / t
        frustum(Top, C) = frustum(Top, C) / t
        frustum(Top, D) = frustum(Top, D) / t

        ' Extract the BACK plane
        frustum(BACK, A) = clip(3) - clip(2)
        frustum(BACK, b) = clip(7) - clip(6)
        frustum(BACK, C) = clip(11) - clip(10)
        frustum(BACK, D) = clip(15) - clip(14)

        ' Normalize the result
        t = System.Math.Sqrt(frustum(BACK, A) * frustum(BACK, A) + frustum(BACK, b) * frustum(BACK, b) + frustum(BACK, C) * frustum(BACK, C))
        frustum(BACK, A) = frustum(BACK, A) / t
        frustum(BACK, b) = frustum(BACK, b) / t
        frustum(BACK, C) = frustum(BACK, C) / t
        frustum(BACK, D) = frustum(BACK, D) / t

        ' Extract the FRONT plane
        frustum(FRONT, A) = clip(3) + clip(2)
        frustum(FRONT, b) = clip(7) + clip(6)
        frustum(FRONT, C) = clip(11) + clip(10)
        frustum(FRONT, D) = clip(15) + clip(14)

        ' Normalize the result
        t = System.Math.Sqrt(frustum(FRONT, A) * frustum(FRONT, A) + frustum(FRONT, b) * frustum(FRONT, b) + frustum(FRONT, C) * frustum(FRONT, C))
        frustum(FRONT, A) = frustum(FRONT, A) / t
        frustum(FRONT, b) = frustum(FRONT, b) / t
        frustum(FRONT, C) = frustum(FRONT, C) / t
        frustum(FRONT, D) = frustum(FRONT, D) / t

    End Sub

    ''' <summary>
    ''' Returns 0 as soon as the point lies on or behind any plane. Otherwise the loop leaves the
    ''' value from the last plane tested, FRONT, which is then positive. With identity matrices,
    ''' (2,0,0) gives -1 on RIGHT and returns 0, while the origin returns 1. While the table is
    ''' still all zero, every point gives 0.
    ''' </summary>
    Public Function PointInFrustum(ByRef X As Double, ByRef Y As Double, ByRef Z As Double) As Double
        Dim i As Short
        For i = 0 To 5
            PointInFrustum = frustum(i, A) * X + frustum(i, b) * Y + frustum(i, C) * Z + frustum(i, D)
            If PointInFrustum <= 0 Then
                PointInFrustum = 0
                Exit Function
            End If
        Next

    End Function
    ''' <summary>
    ''' Returns 0 when the sphere is culled; otherwise returns the centre's signed distance to the
    ''' FRONT plane, which may be negative down to just above -r.
    ''' </summary>
    Public Function SphereInFrustum(ByRef X As Double, ByRef Y As Double, ByRef Z As Double, ByRef r As Double) As Double
        Dim i As Short
        For i = 0 To 5
            SphereInFrustum = frustum(i, A) * X + frustum(i, b) * Y + frustum(i, C) * Z + frustum(i, D)
            ' A sphere is dropped only when its centre is at least r behind a plane, so spheres
            ' straddling a boundary pass. With identity matrices and centre (2,0,0), RIGHT gives
            ' -1, which culls for r=0.5 but not for r=1.5.
            If frustum(i, A) * X + frustum(i, b) * Y + frustum(i, C) * Z + frustum(i, D) <= -r Then
                SphereInFrustum = 0
                Exit Function
            End If
        Next

    End Function
End Class

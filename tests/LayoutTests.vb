''' <summary>
''' Opens the form and checks that each control group is visible and lies within the window: first
''' the groups on ContainerSu, then the net-making controls after ProjectionCheck9 is ticked.
''' AssertInside checks a control twice, first inside its parent's client area and then, mapped
''' through screen coordinates, inside the form's client area, which also catches a parent that
''' overflows the window.
''' </summary>
Public Class LayoutTests
    ''' <summary>The control's bounds lie inside the parent's client area and, through it, inside the form's.</summary>
    Private Shared Sub AssertInside(ByVal f As Form1, ByVal c As Control)
        Assert.True(c.Parent.ClientRectangle.Contains(c.Bounds), c.Name & " " & c.Bounds.ToString() & " outside " & c.Parent.Name)
        Dim onForm = f.RectangleToClient(c.Parent.RectangleToScreen(c.Bounds))
        Assert.True(f.ClientRectangle.Contains(onForm), c.Name & " " & onForm.ToString() & " outside the window")
    End Sub

    <Fact>
    Public Sub EveryControlGroupIsPlacedInsideTheWindow()
        Dim f = TestForm.Open()
        Try
            For Each c As Control In {f.GB視角調整, f.GBPlotMode, f.GBFunction, f.GBStartConditionA, f.GBProjectionA, f.GBGroupA,
                                      f.GBCrystalSystem, f.GBPointGroup, f.GBMillerIndex, f.GBSpaceGroup, f.GBNoName, f.Lscale, f.HScrollScale}
                Assert.True(c.Visible, c.Name & " hidden")
                Assert.Same(f.ContainerSu, c.Parent)
                AssertInside(f, c)
            Next
            AssertInside(f, f.GBStructurePlot)
            f.ProjectionCheck9.Checked = True
            ' Pumps pending messages so the tick's effect on these controls is applied before
            ' Visible and Bounds are read.
            Application.DoEvents()
            For Each c As Control In {f.NetPlotMake, f.GroupTest, f.SmallFig, f.SmallFigF}
                Assert.True(c.Visible, c.Name & " hidden")
                AssertInside(f, c)
            Next
        Finally
            f.Close()
        End Try
    End Sub
End Class

Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Opens Form1 as the program does and reaches its private members. Under a bare Xvfb display
''' no window manager activates the form, so Open raises the activation by hand.
''' </summary>
Public Module TestForm
    Public Function Open() As Form1
        Dim f As New Form1()
        f.Show()
        Application.DoEvents()
        f.Activate()
        CallPrivate(f, "OnActivated", EventArgs.Empty)
        Application.DoEvents()
        Return f
    End Function

    Public Function CallPrivate(ByVal target As Object, ByVal name As String, ByVal ParamArray args() As Object) As Object
        Dim m = target.GetType().GetMethods(BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic).
            First(Function(x) x.Name = name AndAlso x.GetParameters().Length = args.Length)
        Return m.Invoke(target, args)
    End Function

    ''' <summary>Selects the first item whose text starts with the given text.</summary>
    Public Sub Pick(ByVal list As ListBox, ByVal start As String)
        For i = 0 To list.Items.Count - 1
            If list.Items(i).ToString().StartsWith(start) Then
                list.SelectedIndex = i
                Application.DoEvents()
                Exit Sub
            End If
        Next
        Throw New ArgumentException(start & " is not in " & list.Name)
    End Sub

    ''' <summary>The pixels (4 bytes each) of rows y0 to y1 - 1 of the form's buffer, as the program drew them.</summary>
    Public Function Pixels(ByVal f As Form1, ByVal y0 As Integer, ByVal y1 As Integer) As Byte()
        Using b As New Bitmap(f.ClientSize.Width, f.ClientSize.Height, Imaging.PixelFormat.Format32bppArgb)
            Using g = Graphics.FromImage(b)
                g.Clear(Color.White)
                SuDeclar.myBuffer.Render(g)
            End Using
            Dim d = b.LockBits(New Rectangle(0, y0, b.Width, Math.Min(y1, b.Height) - y0), Imaging.ImageLockMode.ReadOnly, Imaging.PixelFormat.Format32bppArgb)
            Dim px(d.Stride * d.Height - 1) As Byte
            Runtime.InteropServices.Marshal.Copy(d.Scan0, px, 0, px.Length)
            b.UnlockBits(d)
            Return px
        End Using
    End Function

    ''' <summary>Runs the action, closes the message boxes it opens and returns the text of the last one.</summary>
    Public Function MessageOf(ByVal action As Action) As String
        Dim message As String = Nothing
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each o As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                   Dim fi = o.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
                                   If fi IsNot Nothing Then message = fi.GetValue(o) : o.Close()
                               Next
                           End Sub
        Try
            t.Start()
            action()
        Finally
            t.Stop()
        End Try
        Return message
    End Function

    ''' <summary>Chooses a crystal system, a point group and a Miller index, as a user clicks them.</summary>
    Public Sub ChooseForm(ByVal f As Form1, ByVal system As String, ByVal group As String, ByVal miller As String)
        Pick(f.ListBL, system)
        Pick(f.List點群, group)
        Pick(f.List米勒指數, miller)
    End Sub
End Module

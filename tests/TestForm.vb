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

    ''' <summary>Chooses a crystal system, a point group and a Miller index, as a user clicks them.</summary>
    Public Sub ChooseForm(ByVal f As Form1, ByVal system As String, ByVal group As String, ByVal miller As String)
        Pick(f.ListBL, system)
        Pick(f.List點群, group)
        Pick(f.List米勒指數, miller)
    End Sub
End Module

' Turns the symbol held in the shared SGselect into a colon-separated string of step tokens and
' passes it to MakeStep. Each of makestep4 through makestep8 covers its own block of
' Hermann–Mauguin style labels: tetragonal in the first three, trigonal in makestep7 and hexagonal
' in makestep8. The caller must therefore set SGselect before running the routine whose block
' holds that label. Every routine reads SGselect, builds one local string and makes exactly one
' MakeStep call, keeping no state of its own. Each token is a three-character prefix, a hyphen and
' an operation code, such as 0h0-Rc42.
Partial Module SuMakeStep

    ''' <summary>
    ''' Covers the tetragonal labels whose later positions, if present, hold only rotation or screw
    ''' axes, such as P 4 2 2 and P 41 21 2. The result depends on SGselect alone: "P 42/n" yields
    ''' "000-4*:0h0-Rc42:xxq-n", which is three tokens split by colons.
    ''' </summary>
    Private Sub makestep4()
        ' S starts as the empty string, so a label outside this block still reaches MakeStep, as
        ' an empty string rather than Nothing.
        Dim S As String = ""
        Select Case SGselect
            Case "P 4"
                S = "000-Rc4"
            Case "P 41"
                S = "000-Rc41"
            Case "P 42"
                S = "000-Rc2:000-Rc42:h00-Rc2"
            Case "P 43"
                S = "000-Rc43"
            Case "I 4"
                S = "000-Rc4"
            Case "I 41"
                S = "000-Rc2:qq0-Rc43"
            Case "P 4*"
                S = "000-4*"
            Case "I 4*"
                S = "000-4*"
            Case "P 4/m"
                S = "000-Rc4:xx0-m"
            Case "P 42/m"
                S = "000-1*:000-Rc42:xx0-m"
            Case "P 4/n"
                S = "000-4*:0h0-Rc4:xx0-n"
            Case "P 42/n"
                S = "000-4*:0h0-Rc42:xxq-n"
            Case "I 4/m"
                S = "000-Rc4:xx0-m"
            Case "I 41/a"
                S = "000-4*:qq0-Rc43:xx3-a"
            Case "P 4 2 2"
                S = "000-Rb2:000-Rc4"
            Case "P 4 21 2"
                S = "000-Rc2:q00-Rb21:000-R045:0h0-Rc4"
            Case "P 41 2 2"
                S = "000-Rb2:000-Rc41"
            Case "P 41 21 2"
                S = "000-Rc21:000-R045:0h0-Rc41"
            Case "P 42 2 2"
                S = "000-Rb2:000-Ra2:000-Rc42"
            Case "P 42 21 2"
                S = "000-Rc2:000-R045:0h0-Rc42"
            Case "P 43 2 2"
                S = "000-Rb2:000-Rc43"
            Case "P 43 21 2"
                S = "000-R045:000-Rc21:0h0-Rc43"
            Case "I 4 2 2"
                S = "000-Rb2:000-Rc4"
            Case "I 41 2 2"
                S = "000-R045:000-Rc2:qq0-Rc43"
        End Select
        ' Runs whether or not a case matched; when none matched, the argument is the empty string.
        MakeStep(S)

    End Sub

    ''' <summary>
    ''' Covers tetragonal labels with mirror or glide letters in the later positions, including
    ''' those written with 4* first, such as P 4* 2 m.
    ''' </summary>
    Private Sub makestep5()
        Dim S As String = ""
        Select Case SGselect
            Case "P 4 m m"
                S = "00x-m045:000-Rc4"
            Case "P 4 b m"
                S = "000-Rc4:hhx-m045"
            Case "P 42 c m"
                S = "00x-m135:00x-m045:000-Rc42"
            Case "P 42 n m"
                S = "00x-m045:00x-m135:xqx-n:qxx-n:0h0-Rc42"
            Case "P 4 c c"
                S = "0xx-c:x0x-c:000-Rc4 "
            Case "P 4 n c"
                S = "000-Rc4:qxx-n"
            Case "P 42 m c"
                S = "0xx-m:x0x-m:000-Rc42"
            Case "P 42 b c"
                S = "000-Rc2:000-Rc42:qxx-b:hhx-c045"
            Case "I 4 m m"
                S = "0xx-m:000-Rc4"
            Case "I 4 c m"
                S = "0xx-c:000-Rc4:hhx-m045"
            Case "I 41 m d"
                S = "0xx-m:x0x-m:qqx-d045:qq0-Rc43"
            Case "I 41 c d"
                S = "0xx-c:x0x-c:000-Rc2:qxx-b:qq0-Rc43"
            Case "P 4* 2 m"
                S = "000-Rb2:000-4*"
            Case "P 4* 2 c"
                S = "00q-Ra2:000-4*:00x-c045"
            Case "P 4* 21 m"
                S = "4*:0q0-Ra21"
            Case "P 4* 21 c"
                S = "000-4*:hhx-c045:0qq-Ra21"
            Case "P 4* m 2"
                S = "0xx-m:000-4*"
            Case "P 4* c 2"
                S = "0xx-c:000-4*"
            Case "P 4* b 2"
                S = "000-4*:qxx-b"
            Case "P 4* n 2"
                S = "000-4*:qxx-n"
            Case "I 4* m 2"
                S = "000-4*:0xx-m:qq0-Rc21"
            Case "I 4* c 2"
                S = "0xx-c:000-4*:qxx-b"
            Case "I 4* 2 m"
                S = "00x-m045:000-4*:000-Ra2"
            Case "I 4* 2 d"
                S = "000-4*:0q1-Ra2:q03-Rb2"
        End Select

        MakeStep(S)
    End Sub

    ''' <summary>
    ''' Covers the tetragonal labels with slashes in their positions. The strings run from three
    ''' tokens, as for P 4/m 2/m 2/m, up to six, as for P 42/n 21/c 2/m.
    ''' </summary>
    Private Sub makestep6()
        Dim S As String = ""
        Select Case SGselect
            Case "P 4/m 2/m 2/m"
                S = "000-Rb2:000-Rc4:xx0-m"
            Case "P 4/m 2/c 2/c"
                S = "0xx-c:000-Rc4:xx0-m"
            Case "P 4/n 2/b 2/m"
                S = "000-Rb2:000-Rc4:qxx-b"
            Case "P 4/n 2/n 2/c"
                S = "000-Rb2:000-Rc4:qxx-n"
            Case "P 4/m 21/b 2/m"
                S = "000-Rc4:xx0-m:qxx-b"
            Case "P 4/m 21/n 2/c"
                S = "000-Rc4:xx0-m:hhx-c045"
            Case "P 4/n 21/m 2/m"
                S = "0xx-m:x0x-m:000-R045:0h0-Rc4"
            Case "P 4/n 21/c 2/c"
                S = "000-4*:0xx-c:x0x-c:00q-R045:0h0-Rc4"
            Case "P 42/m 2/m 2/c"
                S = "0xx-m:x0x-m:000-Rc42:xx0-m"
            Case "P 42/m 2/c 2/m"
                S = "00x-m135:0xx-c:000-Rc42:xx0-m:000-1*"
            Case "P 42/n 2/b 2/c"
                S = "00x-c045:xxq-Ra2:xxq-Rb2:0h0-Rc42:qxx-b"
            Case "P 42/n 2/n 2/m"
                S = "00x-m045:000-Ra2:000-Rb2:0h0-Rc42"
            Case "P 42/m 21/b 2/c"
                S = "000-1*:000-Rc42:xx0-m:q00-Rb21"
            Case "P 42/m 21/n 2/m"
                S = "00x-m045:00x-m135:xx0-m:0h0-Rc42"
            Case "P 42/n 21/m 2/c"
                S = "000-R045:0xx-m:x0x-m:0h0-Rc42"
            Case "P 42/n 21/c 2/m"
                S = "000-4*:00q-R045:hhx-m045:0xx-c:x0x-c:0h0-Rc42"
            Case "I 4/m 2/m 2/m"
                S = "000-Rb2:xx0-m:000-Rc4"
            Case "I 4/m 2/c 2/m"
                S = "0xx-c:000-Rc4:xx0-m:qxx-b"
            Case "I 41/a 2/m 2/d"
                S = "0xx-m:x0x-m:000-R045:qq0-Rc43"
            Case "I 41/a 2/c 2/d"
                S = "000-4*:0xx-c:x0x-c:00q-R045:qq0-Rc43:qxx-b"
        End Select
        MakeStep(S)

    End Sub

    ''' <summary>
    ''' Covers trigonal labels, both the P-lattice forms and the R-lattice forms.
    ''' </summary>
    Private Sub makestep7()
        Dim S As String = ""
        Select Case SGselect


            Case "P 3"
                S = "000-Rc3"
            Case "P 31"
                S = "000-Rc31"
            Case "P 32"
                S = "000-Rc32"
            ' Each R label takes its P counterpart's tokens, appends oo0-Rc31 and then repeats the
            ' 3 or 3* token. R 3 therefore gives three tokens, with 000-Rc3 both first and last.
            Case "R 3"
                S = "000-Rc3:oo0-Rc31:000-Rc3"
            Case "P 3*"
                S = "000-3*"
            Case "R 3*"
                S = "000-3*:oo0-Rc31:000-3*"
            ' The 3 1 2 and 3 2 1 labels differ only in their leading token, R030 against R060.
            ' The same pairing holds for the 31 and 32 screw labels below.
            Case "P 3 1 2"
                S = "000-R030:000-Rc3"
            Case "P 3 2 1"
                S = "000-R060:000-Rc3"
            Case "P 31 1 2"
                S = "000-R030:000-Rc31"
            Case "P 31 2 1"
                S = "000-R060:000-Rc31"
            Case "P 32 1 2"
                S = "000-R030:000-Rc32"
            Case "P 32 2 1"
                S = "000-R060:000-Rc32"
            Case "R 3 2"
                S = "000-Ra2:000-Rc3:oo0-Rc31:000-Rc3"
            Case "P 3 m 1"
                S = "00x-m120:000-Rc3"
            Case "P 3 1 m"
                S = "00x-m090:000-Rc3"
            Case "P 3 c 1"
                S = "00x-c120:000-Rc3"
            Case "P 3 1 c"
                S = "00x-c090:000-Rc3"
            Case "R 3 m"
                S = "00x-m120:000-Rc3:oo0-Rc31:000-Rc3"
            Case "R 3 c"
                S = "00x-c120:000-Rc3:oo0-Rc31:000-Rc3"
            Case "P 3* 1 2/m"
                S = "000-R030:000-3*"
            Case "P 3* 1 2/c"
                S = "00x-c150:000-3*"
            Case "P 3* 2/m 1"
                S = "00x-m120:000-3*"
            Case "P 3* 2/c 1"
                S = "00x-c120:000-3*"
            Case "R 3* 2/m"
                S = "00x-m120:000-3*:oo0-Rc31:000-3*"
            Case "R 3* 2/c"
                S = "00x-c120:000-3*:oo0-Rc31:000-3*"
        End Select

        ' The same single call closes this routine; an unmatched label passes the empty string.
        MakeStep(S)

    End Sub

    ''' <summary>
    ''' Covers hexagonal labels. As in the other routines, one label yields one string and one
    ''' MakeStep call.
    ''' </summary>
    Private Sub makestep8()
        Dim S As String = ""
        Select Case SGselect

            Case "P 6"
                S = "000-Rc6"
            Case "P 61"
                S = "000-Rc61"
            Case "P 65"
                S = "000-Rc65"
            Case "P 62"
                S = "000-Rc62"
            Case "P 64"
                S = "000-Rc64"
            Case "P 63"
                S = "000-Rc63"
            Case "P 6*"
                S = "000-6*"
            Case "P 6/m"
                S = "000-Rc6:xx0-m"
            Case "P 63/m"
                ' This string repeats its middle pair 000-Rc63:xxq-m and starts and ends with
                ' 000-1*, giving six tokens in all.
                S = "000-1*:000-Rc63:xxq-m:000-Rc63:xxq-m:000-1*"
            Case "P 6 2 2"
                ' Every 6 2 2 family label starts with 000-R000. The 62, 64 and 63 variants add
                ' further R tokens before or around their screw-axis token.
                S = "000-R000:000-Rc6"
            Case "P 61 2 2"
                S = "000-R000:000-Rc61"
            Case "P 65 2 2"
                S = "000-R000:000-Rc65"
            Case "P 62 2 2"
                S = "000-R000:000-R090:000-Rc62"
            Case "P 64 2 2"
                S = "000-R000:000-R090:000-Rc64"
            Case "P 63 2 2"
                S = "000-R000:000-R060:00q-R030:000-Rc63:00q-R030"
            Case "P 6 m m"
                S = "00x-m090:000-Rc6"
            Case "P 6 c c"
                S = "00x-c090:000-Rc6"
            Case "P 63 c m"
                S = "00x-m090:000-Rc63"
            Case "P 63 m c"
                S = "00x-c090:000-Rc63"
            Case "P 6* m 2"
                S = "00x-m120:xx0-m:000-6*"
            Case "P 6* c 2"
                S = "00x-c120:00q-6*:xxq-m"
            Case "P 6* 2 m"
                S = "00x-m090:xx0-m:000-6*"
            Case "P 6* 2 c"
                S = "00x-c090:xxq-m:000-Rc3"
            Case "P 6/m 2/m 2/m"
                S = "00x-m090:xx0-m:000-Rc6"
            Case "P 6/m 2/c 2/c"
                S = "00x-c090:xx0-m:000-Rc6"
            Case "P 63/m 2/c 2/m"
                S = "000-1*:000-R030:00q-R000:000-Rc63:xxq-m"
            Case "P 63/m 2/m 2/c"
                S = "000-1*:00q-R030:000-R000:00x-m120:000-Rc63:xxq-m"
        End Select
        ' An unmatched label here also passes the empty string to MakeStep.
        MakeStep(S)
    End Sub

End Module

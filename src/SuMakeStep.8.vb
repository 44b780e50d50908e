' Picks a fixed step-encoding string for the symmetry named in the shared SGselect value and
' passes it to MakeStep. makestep9 handles cubic space groups, makestep10 handles plane groups
' matched without regard to case, and makestep11 handles point groups. Each encoding is a
' colon-separated list of steps. Each step has a three-character prefix written in the legend
' given in the routines, then a hyphen and an operation tag that MakeStep interprets. SGselect
' must be set before any of these is called, and none of the three routines reads another's
' result.
Partial Module SuMakeStep
    ''' <summary>
    ''' Handles cubic space groups, with each Case's table number given in its trailing comment.
    ''' Labels are compared exactly, so spacing, case and the asterisk marks in SGselect must match.
    ''' </summary>
    Private Sub makestep9()
        'Encoding of one step calculation
        'Operator meaning
        '0=0, 1=1, q=1/4, r=1/3, h=1/2, s=2/3, t=3/4, x=-x, -=-1,
        '+x=x+1/2, +=+1/2, a4+x=x+1/4, a4-=-1/4, a2+x=x+1/2 

        Dim ic As String = ""
        Select Case SGselect  'from International Table
            Case "P 2 3" '195
                ' This string splits at each colon into three steps. Each has prefix 000 (all zero
                ' by the legend), and the tags R+++, R+-+ and Rc2 follow in that order.
                ic = "000-R+++:000-R+-+:000-Rc2"
            Case "F 2 3" '196
                ic = "000-R+++:000-Ra2:000-Rc2"
            Case "I 2 3" '197
                ' Same string as P 2 3 above, so the two groups produce identical steps from this
                ' routine.
                ic = "000-R+++:000-R+-+:000-Rc2"
            Case "P 21 3" '198
                ' Prefixes differ per step here: by the legend q00 reads 1/4,0,0, 0q0 reads
                ' 0,1/4,0 and 00q reads 0,0,1/4.
                ic = "000-R+++:q00-Rc21:0q0-Ra21:00q-Rb21"
            Case "I 21 3" '199
                ic = "000-R+++:q00-Rc21:00q-Ra2:0q0-Rc2"
            Case "P 2/m 3*" '200
                ic = "000-I+++:000-Rc2:0xx-m"
            Case "P 2/n 3*" '201
                ic = "000-R+++:000-R+-+:000-Rc2:xqx-n"
            Case "F 2/m 3*" '202
                ic = "000-I+++:xx0-m:x0x-m:000-Rc2:0xx-m"
            Case "F 2/d 3*" '203
                ic = "000-R+++:000-Rc2:000-Ra2:xx1-d"
            Case "I 2/m 3*" '204
                ic = "000-I+++:x0x-m:0xx-m"
            Case "P 21/a 3*" '205
                ic = "000-I+++:q00-Rc21:xqx-c:xxq-a"
            Case "I 21/a 3*" '206
                ic = "000-I+++:00q-Rb21:q00-Rc21:00q-Ra2:0q0-Rc2"
            Case "P 4 3 2" '207
                ic = "000-R+++:000-Rc4:000-R++0"
            Case "P 42 3 2" '208
                ic = "000-R+++:000-Ra2:000-Rb2:0h0-Rc42"
            Case "F 4 3 2" '209
                ic = "000-R+++:000-Rc4:000-R045"
            Case "F 41 3 2" '210
                ic = "000-R+++:000-Ra2:000-Rb2:0q0-Rc41"
            Case "I 4 3 2" '211
                ic = "000-R+++:000-Rc4:000-R++0"
            Case "P 43 3 2" '212
                ic = "000-R+++:qh0-Rc43:0q1-R135:0q0-Ra21:q00-Rc21"
            Case "P 41 3 2" '213
                ic = "000-R+++:q00-Rc41:0q0-Ra41:00q-Rb41:q00-Rc41"
            Case "I 41 3 2" '214
                ic = "000-R+++:00q-Ra2:q00-Rc41:0q0-Ra41:00q-Rb41"
            Case "P 4* 3 m" '215
                ic = "000-R+++:000-Ra2:000-4*"
            Case "F 4* 3 m" '216
                ic = "000-R+++:000-Ra2:000-4*"
            Case "I 4* 3 m" '217
                ic = "000-R+++:000-Ra2:000-4*"
            Case "P 4* 3 n" '218
                ic = "000-R+++:000-R+-+:000-Rc2:hhx-c045"
            Case "F 4* 3 c" '219
                ic = "000-R+++:00q-4*:qq0-4*:000-Ra2:000-Rb2"
            Case "I 4* 3 d" '220
                ic = "000-R+++:00q-Ra2:00q-Rb21:q00-Rc21:q00-Rb2:00x-d135"
            Case "P 4/m 3* 2/m" '221
                ic = "000-I+++:xx0-m:x0x-m:000-Rc4"
            Case "P 4/n 3* 2/n" '222
                ic = "000-R+++:000-Rc4:000-Ra4:xxq-n"
            Case "P 42/m 3* 2/n" '223
                ic = "000-I+++:000-Ra2:000-Rb2:000-Rc2:0h0-Rc42"
            Case "P 42/n 3* 2/m" '224
                ic = "000-R+++:00x-m135:000-Ra2:000-Rb2:00h-4*:qxx-n"
            Case "F 4/m 3* 2/m" '225
                ic = "000-I+++:00x-m135:000-Rc4"
            Case "F 4/m 3* 2/c" '226
                ic = "000-I+++:000-Rc42:xx0-m:0xx-m:x0x-m:q00-Rc21:0q0-Rc21"
            Case "F 41/d 3* 2/m" '227
                ic = "000-R+++:000-4*:q00-Rc43:000-Ra2"
            ' This Case has no table number but sits between 227 and 229.
            Case "F 41/d 3* 2/c"
                ic = "000-R+++:000-Ra2:000-Rb2:0q0-Rc41:000-R-++:00q-4*"
            Case "I 4/m 3* 2/m" '229
                ic = "000-I+++:00x-m135:000-Ra4:000-Rb4:000-Rc4"
            Case "I 41/a 3* 2/d" '230
                ic = "000-R+++:000-1*:00q-Ra2:q00-Rc41:xxq-a:xx0-b"
        End Select
        ' Called even when no group matched, and the step order in ic is kept exactly as written.
        MakeStep(ic)
    End Sub

    Private Sub makestep10()
        'Encoding of one step calculation
        'Operator meaning
        '0=0, 1=1, q=1/4, r=1/3, h=1/2, s=2/3, t=3/4, x=-x, -=-1,
        '+x=x+1/2, +=+1/2, a4+x=x+1/4, a4-=-1/4, a2+x=x+1/2 

        Dim ic As String = ""
        ' LCase lowers SGselect before matching, so every label below is lower-case and any
        ' capitalisation of a plane group name selects the same Case.
        Select Case LCase(SGselect)  'from International Table
            Case "p1"
                ' The bare "1" has no prefix or hyphen, unlike every other encoding in this
                ' routine; point group 1 below uses the same value.
                ic = "1"
            Case "p2"
                ic = "000-Rc2"
            Case "p1m1"
                ic = "0xx-m"
            Case "p1g1"
                ic = "0xx-b"
            Case "c1m1"
                ic = "0xx-m"
            Case "p2mm"
                ic = "0xx-m:x0x-m"
            Case "p2mg"
                ic = "000-Rc2:x0x-a"
            Case "p2gg"
                ' Three steps, where the last reuses the Rc2 tag of the first with prefix xhx,
                ' which by the legend reads -x, 1/2, -x.
                ic = "000-Rc2:qxx-b:xhx-Rc2"
            Case "c2mm"
                ic = "0xx-m:x0x-m"
            Case "p4"
                ic = "000-Rc4"
            Case "p4mm"
                ic = "0xx-m:000-Rc4"
            Case "p4gm"
                ic = "000-Rc4:qxx-b"
            Case "p3"
                ic = "000-Rc3"
            Case "p3m1"
                ic = "00x-m120:000-Rc3"
            Case "p31m"
                ic = "00x-m090:000-Rc3"
            Case "p6"
                ic = "000-Rc6"
            Case "p6mm"
                ic = "00x-m120:000-Rc6"
        End Select
        MakeStep(ic)
    End Sub

    ''' <summary>
    ''' Point groups are matched exactly as written in SGselect, without lowering case, so asterisk
    ''' forms such as "3*" and "4*" are labels distinct from "3" and "4".
    ''' </summary>
    Private Sub makestep11() 'Point group
        Dim ic As String = ""

        Select Case SGselect  'from Point Group Tables in the International Table
            Case "1"
                ic = "1"
            Case "2"
                ic = "000-Rc2"
            Case "3"
                ic = "000-Rc3"
            Case "4"
                ic = "000-Rc4"
            Case "6"
                ic = "000-Rc6"
            Case "1m"
                ic = "xx0-m"
            Case "2m"
                ic = "x0x-m:000-Rc2"
            Case "3m"
                ic = "x0x-m:000-Rc3"
            Case "4m"
                ic = "x0x-m:000-Rc4"
            Case "6m"
                ic = "x0x-m:000-Rc6"

            Case "222"
                ic = "000-Rc2:000-Ra2:000-Rb2"
            Case "322"
                ic = "000-Ra2:000-Rc3"
            Case "422"
                ic = "000-Ra2:000-Rc4"
            Case "622"
                ic = "000-Ra2:000-Rc6"
            Case "233"
                ic = "000-R+++:000-R+-+:000-Rc2"
            Case "432"
                ic = "000-R+0+:000-R+++:000-R++0:000-Rc4"

            Case "23*3*"
                ic = "000-R+++:000-Ra2:000-Rb2:xx0-m"
            Case "43*2*"
                ic = "000-R+-+:000-R0++:000-Rc4"
            Case "3*22*"
                ic = "00x-m000:000-3*"
            Case "4*22*"
                ic = "000-Ra2:000-4*"
            Case "6*22*"
                ic = "000-Ra2:xx0-m:000-6*"
            Case "4*32*"
                ic = "000-R+++:00x-m135:000-4*"

            Case "2/m"
                ic = "000-Rc2:xx0-m"
            Case "4/m"
                ic = "000-Rc4:xx0-m"
            Case "6/m"
                ic = "000-Rc6:xx0-m"
            Case "222/m"
                ic = "000-Ra2:000-Rb2:xx0-m"
            Case "422/m"
                ic = "000-Ra2:000-Rc4:xx0-m"
            Case "622/m"
                ic = "000-Ra2:000-Rc6:xx0-m"
            Case "1*"
                ic = "000-1*"
            Case "2*"
                ' "2*" reuses the same xx0-m encoding as "1m".
                ic = "xx0-m"
            Case "3*"
                ic = "000-3*"
            Case "4*"
                ic = "000-4*"
            Case "6*"
                ic = "000-6*"
        End Select
        ' Same hand-off as the other two routines, and an unmatched label leaves ic empty.
        MakeStep(ic)
    End Sub

End Module

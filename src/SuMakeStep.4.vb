' Each routine here fills module-level lookup arrays or starting values by direct assignment. None
' of them reads input or returns a result.
Partial Module SuMakeStep
    ''' <summary>
    ''' Fills indices 1 to 32; index 0 is not set. Entries 1 to 16 cover every mix of a sign and an
    ''' optional +1/2 on each coordinate: 9 to 16 add +1/2 to the first, 5 to 8 and 13 to 16 negate
    ''' it, 3, 4, 7, 8 and so on add +1/2 to the second, and even indices negate it. Entries 17 to
    ''' 32 repeat that pattern with x and y swapped. For example, 11 = 8 + 3 gives "x+1/2,y+1/2".
    ''' </summary>
    Public Sub Find2DGPini()
        GP2Dstring(1) = "x,y"
        GP2Dstring(2) = "x,-y"
        GP2Dstring(3) = "x,y+1/2"
        GP2Dstring(4) = "x,-y+1/2"
        GP2Dstring(5) = "-x,y"
        GP2Dstring(6) = "-x,-y"
        GP2Dstring(7) = "-x,y+1/2"
        GP2Dstring(8) = "-x,-y+1/2"
        GP2Dstring(9) = "x+1/2,y"
        GP2Dstring(10) = "x+1/2,-y"
        GP2Dstring(11) = "x+1/2,y+1/2"
        GP2Dstring(12) = "x+1/2,-y+1/2"
        GP2Dstring(13) = "-x+1/2,y"
        GP2Dstring(14) = "-x+1/2,-y"
        GP2Dstring(15) = "-x+1/2,y+1/2"
        GP2Dstring(16) = "-x+1/2,-y+1/2"
        GP2Dstring(17) = "y,x"
        GP2Dstring(18) = "y,-x"
        GP2Dstring(19) = "y,x+1/2"
        GP2Dstring(20) = "y,-x+1/2"
        GP2Dstring(21) = "-y,x"
        GP2Dstring(22) = "-y,-x"
        GP2Dstring(23) = "-y,x+1/2"
        GP2Dstring(24) = "-y,-x+1/2"
        GP2Dstring(25) = "y+1/2,x"
        GP2Dstring(26) = "y+1/2,-x"
        GP2Dstring(27) = "y+1/2,x+1/2"
        GP2Dstring(28) = "y+1/2,-x+1/2"
        GP2Dstring(29) = "-y+1/2,x"
        GP2Dstring(30) = "-y+1/2,-x"
        GP2Dstring(31) = "-y+1/2,x+1/2"
        GP2Dstring(32) = "-y+1/2,-x+1/2"
    End Sub
    ''' <summary>
    ''' The three starting values differ from each other and are not round fractions. They are
    ''' assigned before InitialPosition is called.
    ''' </summary>
    Public Sub InitialXYZ()
        InIx = 0.12
        InIy = 0.15
        InIz = 0.18
        InitialPosition()
    End Sub
    ''' <summary>
    ''' Each index pairs a fraction's text in N2S with its number in ValN2S, for indices 1 to 21.
    ''' The order is not by value: indices 16 to 21 hold values of 1 or more, such as 3/2 and 9/8.
    ''' In Visual Basic "/" always divides as Double, so 1 / 3 gives 0.333… and not 0. The R
    ''' suffixes on the twelfths give the same results.
    ''' </summary>
    Public Sub SoFindNum2SValue()
        N2S(1) = "1/2" : ValN2S(1) = 0.5
        ' 1/3 and similar values are stored as the nearest Double, not as exact fractions.
        N2S(2) = "1/3" : ValN2S(2) = 1 / 3
        N2S(3) = "2/3" : ValN2S(3) = 2 / 3
        N2S(4) = "1/4" : ValN2S(4) = 0.25
        N2S(5) = "3/4" : ValN2S(5) = 0.75
        N2S(6) = "1/6" : ValN2S(6) = 1 / 6
        N2S(7) = "5/6" : ValN2S(7) = 5 / 6
        N2S(8) = "1/8" : ValN2S(8) = 1 / 8
        N2S(9) = "3/8" : ValN2S(9) = 3 / 8
        N2S(10) = "5/8" : ValN2S(10) = 5 / 8
        N2S(11) = "7/8" : ValN2S(11) = 7 / 8
        N2S(12) = "1/12" : ValN2S(12) = 1.0R / 12.0R
        N2S(13) = "5/12" : ValN2S(13) = 5.0R / 12.0R
        N2S(14) = "7/12" : ValN2S(14) = 7.0R / 12.0R
        N2S(15) = "11/12" : ValN2S(15) = 11.0R / 12.0R
        N2S(16) = "3/2" : ValN2S(16) = 1.5
        N2S(17) = "5/4" : ValN2S(17) = 1.25
        N2S(18) = "9/8" : ValN2S(18) = 9 / 8
        N2S(19) = "1" : ValN2S(19) = 1
        N2S(20) = "7/6" : ValN2S(20) = 7 / 6
        N2S(21) = "2" : ValN2S(21) = 2
    End Sub
    ''' <summary>
    ''' Only the listed indices from 3 to 228 are assigned, and all other entries keep whatever they
    ''' held before. Each value is a hyphen-separated list of tokens, and every list ends with an
    ''' "xyz" token followed by digits.
    ''' </summary>
    Public Sub InitialPositionOtherType()
        ppSGLorderel(3) = "0y01-0yh1-hy01-hyh1-xyz2"
        ppSGLorderel(4) = "xyz2"
        ppSGLorderel(5) = "0y02-0yh2-xyz4"
        ppSGLorderel(6) = "x0z1-xhz1-xyz2"
        ppSGLorderel(7) = "xyz2"
        ppSGLorderel(8) = "x0z2-xyz4"
        ppSGLorderel(9) = "xyz4"
        ppSGLorderel(10) = "0001-0h01-00h1-h001-hh01-0hh1-h0h1-hhh1-0y02-hy02-0yh2-hyh2-x0z2-xhz2-xyz4"
        ppSGLorderel(11) = "0002-h002-00h2-h0h2-xqz2-xyz4"
        ppSGLorderel(12) = "0002-0h02-00h2-0hh2-qq04-qqh4-0y04-0yh4-x0z4-xyz8"
        ppSGLorderel(13) = "0002-hh02-0h02-h002-0yq2-hyq2-xyz4"
        ppSGLorderel(14) = "0002-h002-00h2-h0h2-xyz4"
        ppSGLorderel(15) = "0004-0h04-qq04-qqh4-0yq4-xyz8"
        ppSGLorderel(48) = "qqq2-wqq2-qqw2-qwq2-hhh4-0004-xqq4-xqw4-qyq4-wyq4-qqz4-qwz4-xyz8"
        ppSGLorderel(50) = "qq02-wq02-wqh2-qqh2-0004-00h4-xq04-xqh4-qy04-qyh4-qqz4-qwz4-xyz8"
        ppSGLorderel(59) = "qqz2-qwz2-0004-00h4-qyz4-xqz4-xyz8"
        ppSGLorderel(68) = "0qq4-0qw4-qw08-0008-xqq8-0yq8-0qz8-q0z8-xyz16"
        ppSGLorderel(70) = "1118-1158-00016-hhh16-x1116-1y116-11z16-xyz32"
        ppSGLorderel(85) = "qw02-qwh2-qqz2-0004-00h4-qwz4-xyz8"
        ppSGLorderel(86) = "qqq2-qqw2-0004-00h4-wqz4-qqz4-xyz8"
        ppSGLorderel(88) = "0q14-0q54-0008-00h8-0qz8-xyz16"
        ' Tokens can differ only in letter case, such as xXz8 and xx08 beside xxz8, so they are
        ' distinct strings.
        ppSGLorderel(125) = "qq02-qqh2-wq02-wqh2-0004-00h4-qqz4-wqz4-xx08-xxh8-xq08-xqh8-xXz8-xyz16"
        ppSGLorderel(126) = "qqq2-qqw2-qww4-qw04-qqz4-0008-qwz8-xxq8-xqq8-xwq8-xyz16"
        ppSGLorderel(129) = "wq02-wqh2-qqz2-0004-00h4-wqz4-xX08-xXh8-qyz8-xxz8-xyz16"
        ppSGLorderel(130) = "wqq4-wq04-qqz4-0008-wqz8-xXq8-xyz16"
        ppSGLorderel(133) = "qq04-wq04-qqq4-wqw4-0008-qqz8-wqz8-xq08-xqh8-xxq8-xyz16"
        ppSGLorderel(134) = "qwq2-wqw2-qqq4-qq04-00h4-0004-wqz4-qqz8-xqw8-xqq8-xx08-xxh8-xXz8-xyz16"
        ppSGLorderel(137) = "wqw2-wqq2-wqz4-qqz4-0008-xXq8-qyz8-xyz16"
        ppSGLorderel(138) = "wq04-wqw4-00h4-0004-qqz4-wqz8-xXh8-xX08-xxz8-xyz16"
        ppSGLorderel(141) = "0w14-0134-0008-00h8-0qz8-x0016-xr716-0yz16-xyz32"
        ppSGLorderel(142) = "0q38-0q18-00016-0qz16-x0q16-xr116-xyz32"
        ppSGLorderel(146) = "xxx1-xyz3"
        ppSGLorderel(148) = "0001-hhh1-xxx2-h003-0hh3-xyz6"
        ppSGLorderel(155) = "0001-hhh1-xxx2-0yY3-hyY3-xyz6"
        ppSGLorderel(160) = "xxx1-xxz3-xyz6"
        ppSGLorderel(161) = "xxx2-xyz6"
        ppSGLorderel(166) = "0001-hhh1-xxx2-h003-0hh3-xX06-xXh6-xxz6-xyz12"
        ppSGLorderel(167) = "qqq2-0002-xxx4-h006-xnq6-xyz12"
        ppSGLorderel(201) = "qqq2-0004-hhh4-hww6-xxx8-xqq12-xwq12-xyz24"
        ppSGLorderel(203) = "1118-5558-00016-hhh16-xxx32-x1148-xyz96"
        ppSGLorderel(222) = "qqq2-wqq6-0008-0wq12-xqq12-xxx16-xwq24-qyy24-xyz48"
        ppSGLorderel(224) = "qqq2-0004-hhh4-qww6-xxx8-hqw12-xqq12-xqw24-hyP24-hyY24-xxz24-xyz48"
        ppSGLorderel(227) = "1118-3338-00016-hhh16-xxx32-x1148-xxz96-0yY96-xyz192"
        ppSGLorderel(228) = "11116-qqq32-00032-71148-xxx64-x1196-qyY96-xyz192"
    End Sub
End Module

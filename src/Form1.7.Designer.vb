Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents OneStepSRotation37 As System.Windows.Forms.Button
    Friend WithEvents OneStepSRotation36 As System.Windows.Forms.Button
    Friend WithEvents OneStepSRotation77 As System.Windows.Forms.Button
    Friend WithEvents OneStepSRotation35 As System.Windows.Forms.Button
    Friend WithEvents OneStepSRotation34 As System.Windows.Forms.Button
    Friend WithEvents OneStepSRotation33 As System.Windows.Forms.Button
    Friend WithEvents OneStepSRotation76 As System.Windows.Forms.Button
    Friend WithEvents OneStepSRotation32 As System.Windows.Forms.Button
    Friend WithEvents OneStepSRotation31 As System.Windows.Forms.Button
    Friend WithEvents OneStepSRotation75 As System.Windows.Forms.Button
    Friend WithEvents OneStepSRotation30 As System.Windows.Forms.Button
    Friend WithEvents OneStepSRotation29 As System.Windows.Forms.Button
    Friend WithEvents OneStepSRotation28 As System.Windows.Forms.Button
    Friend WithEvents OneStepSRotation27 As System.Windows.Forms.Button
    Friend WithEvents OneStepSRotation26 As System.Windows.Forms.Button
    Friend WithEvents OneStepSRotation25 As System.Windows.Forms.Button
    Friend WithEvents OneStepSRotation24 As System.Windows.Forms.Button
    Friend WithEvents OneStepSRotation23 As System.Windows.Forms.Button
    Friend WithEvents OneStepSRotation22 As System.Windows.Forms.Button
    Friend WithEvents OneStepSRotation21 As System.Windows.Forms.Button
    Friend WithEvents OneStepSRotation20 As System.Windows.Forms.Button
    Friend WithEvents OneStepSRotation19 As System.Windows.Forms.Button
    Friend WithEvents OneStepSRotation18 As System.Windows.Forms.Button
    Friend WithEvents OneStepSRotation17 As System.Windows.Forms.Button
    Friend WithEvents OneStepSRotation16 As System.Windows.Forms.Button
    Friend WithEvents OneStepSRotation70 As System.Windows.Forms.Button
    Friend WithEvents OneStepSRotation69 As System.Windows.Forms.Button
    Friend WithEvents OneStepSRotation68 As System.Windows.Forms.Button
    Friend WithEvents OneStepSRotation67 As System.Windows.Forms.Button
    Friend WithEvents OneStepSRotation66 As System.Windows.Forms.Button
    Friend WithEvents OneStepSRotation65 As System.Windows.Forms.Button
    Friend WithEvents OneStepSRotation64 As System.Windows.Forms.Button
    Friend WithEvents OneStepSRotation63 As System.Windows.Forms.Button
    Friend WithEvents OneStepSRotation62 As System.Windows.Forms.Button
    Friend WithEvents OneStepSRotation61 As System.Windows.Forms.Button
    Friend WithEvents OneStepSRotation60 As System.Windows.Forms.Button
    Friend WithEvents OneStepSRotation59 As System.Windows.Forms.Button
    Friend WithEvents OneStepSRotation58 As System.Windows.Forms.Button
    Friend WithEvents OneStepSRotation57 As System.Windows.Forms.Button
    Friend WithEvents OneStepSRotation56 As System.Windows.Forms.Button
    Friend WithEvents OneStepSRotation55 As System.Windows.Forms.Button
    Friend WithEvents OneStepSRotation54 As System.Windows.Forms.Button
    Friend WithEvents OneStepSRotation53 As System.Windows.Forms.Button
    Friend WithEvents OneStepSRotation52 As System.Windows.Forms.Button
End Class

' A stopwatch form that shows elapsed time in a label and lets the user choose the label's font
' family, size and color, saving family and size in user settings on close. Start records the
' current moment and enables the timer, and each tick redraws the label and window title from Now
' minus that moment. A run stops by click or once 24 hours pass, then Start stays disabled until
' Reset returns to idle. The start button's caption is the run state that every handler checks.
Imports System.Math

Public Class Form1
    ''' <summary>
    ''' Holds the start moment while running; StopCore overwrites it with the stop moment.
    ''' </summary>
    Dim dT As DateTime
    ''' <summary>
    ''' Start plus 24 hours; Timer1_Tick stops the run once Now reaches it.
    ''' </summary>
    Dim dTMax As DateTime
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Set before the family list is filled, so any ValueChanged it raises builds a font from
        ' whatever CBFontFamily.Text holds then.
        NFontSize.Value = My.Settings.CNFontSize
        GetFontFamilyList()
        ' If the saved name matches a list entry, the resulting selection change applies that
        ' family at the restored size.
        CBFontFamily.Text = My.Settings.CFontFamily
    End Sub

    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        My.Settings.CNFontSize = NFontSize.Value
        My.Settings.CFontFamily = CBFontFamily.Text
    End Sub

    Private Sub Form1_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Width = Max(Width, 400)
        Height = Max(Height, 200)
    End Sub

    Sub GetFontFamilyList()
        Dim ifc As New System.Drawing.Text.InstalledFontCollection
        For Each ff As FontFamily In ifc.Families
            CBFontFamily.Items.Add(ff.Name)
        Next
    End Sub

    Private Sub NFontSize_ValueChanged(sender As Object, e As EventArgs) Handles NFontSize.ValueChanged
        LOutputTime.Font = New Font(CBFontFamily.Text, NFontSize.Value, LOutputTime.Font.Style)
        ' Fits the form to the label plus margins, with a floor: a 500-wide label gives Width 540,
        ' a 300-wide one gives 439.
        Width = Max(LOutputTime.Width + 40, 439)
        Height = Max(LOutputTime.Height + 115, 144)
    End Sub

    Private Sub BConfFont_Click(sender As Object, e As EventArgs) Handles BConfFont.Click
        Dim FD As New FontDialog()
        FD.Font = LOutputTime.Font
        FD.Color = LOutputTime.ForeColor
        FD.FontMustExist = True
        FD.ShowColor = True
        ' Keeps the dialog's sizes within NFontSize's range, so assigning the chosen size back to
        ' it stays valid.
        FD.MinSize = NFontSize.Minimum
        FD.MaxSize = NFontSize.Maximum

        If FD.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
            ' This raises NFontSize_ValueChanged, which rebuilds the font from the combo box
            ' family; the next line then replaces it with the dialog's own font and style.
            NFontSize.Value = FD.Font.Size
            LOutputTime.Font = FD.Font
            LOutputTime.ForeColor = FD.Color
            Width = Max(LOutputTime.Width + 40, 439)
            Height = Max(LOutputTime.Height + 115, 144)
        End If

    End Sub

    Private Sub CBFontFamily_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBFontFamily.SelectedIndexChanged
        LOutputTime.Font = New Font(CBFontFamily.Text, NFontSize.Value, LOutputTime.Font.Style)
        Width = Max(LOutputTime.Width + 40, 439)
        Height = Max(LOutputTime.Height + 115, 144)
    End Sub

    Private Sub InitFontFamily()
        ' Does not touch NFontSize or CBFontFamily, so settings saved on close still come from
        ' those controls.
        LOutputTime.Font = New Font("HGP創英角ｺﾞｼｯｸUB", 24, LOutputTime.Font.Style)
        Width = Max(LOutputTime.Width + 40, 439)
        Height = Max(LOutputTime.Height + 115, 144)
    End Sub

    Private Sub LFontSize_DoubleClick(sender As Object, e As EventArgs) Handles LFontSize.DoubleClick
        InitFontFamily()
    End Sub

    Private Sub LFont_Click(sender As Object, e As EventArgs) Handles LFont.Click
        InitFontFamily()
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' The start button's caption doubles as the run state: "開始" means idle, so changing that
        ' text also breaks the checks in BStart_Click and ShowElapsedTime.
        If BStart.Text = "開始" Then
            Return
        End If
        If dTMax <= Now Then
            StopCore()
            Return
        End If
        ShowElapsedTime()
    End Sub

    Private Sub BStart_Click(sender As Object, e As EventArgs) Handles BStart.Click
        If BStart.Text = "開始" Then
            StartCore()
        Else
            StopCore()
        End If
    End Sub
    Sub StartCore()
        dT = Now
        dTMax = Now.AddHours(24)
        BStart.Text = "停止"
        Timer1.Enabled = True
        Text = "StopWatch(" & (Now - dT).ToString("hh\時mm\分ss\秒fff") & "経過)"
    End Sub
    Sub StopCore()
        Timer1.Enabled = False
        ' Minutes, seconds and tenths: 83.46 seconds shows as 01'23"4.
        LOutputTime.Text = (Now - dT).ToString("mm\'ss\""f")
        dT = Now
        ' Not the idle caption, so handlers keep treating the form as non-idle; with Start
        ' disabled, only Reset leaves this state.
        BStart.Text = "リセットを押してから開始"
        BStart.Enabled = False
        BReset.Enabled = True
    End Sub

    Private Sub BReset_Click(sender As Object, e As EventArgs) Handles BReset.Click
        ResetCore()
    End Sub

    Sub ResetCore()
        Me.Text = "StopWatch"
        BStart.Text = "開始"
        LOutputTime.Text = "00'00""0"
        BReset.Enabled = False
        BStart.Enabled = True
    End Sub

    Sub ShowElapsedTime()
        If BStart.Text = "開始" Then
            LOutputTime.Text = "00'00""0"
        Else
            LOutputTime.Text = (Now - dT).ToString("mm\'ss\""f")
            Text = "StopWatch(" & (Now - dT).ToString("hh\時mm\分ss\秒fff") & "経過)"
        End If

    End Sub
End Class

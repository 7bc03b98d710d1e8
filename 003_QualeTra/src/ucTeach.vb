''' <summary>
''' A fixed-size user control that shows up to three vertical level bars and a colour swatch, and
''' raises Teach when its button is clicked. Setting ValueR, ValueG or ValueB resizes the matching
''' inner bar and refreshes the swatch. OperationMode decides whether the swatch mixes all three
''' values as a colour or shows only ValueR as a grey level. Changing the mode only swaps
''' visibility, labels and bar colour, so the swatch keeps its old look until a value is set again.
''' </summary>
Public Class ucTeach

    Public Delegate Sub TeachEventHandler()
    Private vTeachName As String = "TeachName Color 1"
    Private vTeachEnabled As Boolean = False
    Public Event Teach As TeachEventHandler

    Public Enum eOperationMode
        color = 1
        value = 2
    End Enum

    Private vOperationMode As eOperationMode = eOperationMode.color


    Private vValueR As Integer = 0
    Private vValueG As Integer = 0
    Private vValueB As Integer = 0

    Public Property TeachName() As String
        Get
            Return vTeachName
        End Get
        Set(ByVal Value As String)
            vTeachName = Value
            ' The field's initial text reaches the button only once this property is set.
            cmdTeach.Text = Value
        End Set
    End Property

    Public Property TeachEnabled() As Boolean
        Get
            Return vTeachEnabled
        End Get
        Set(ByVal Value As Boolean)
            vTeachEnabled = Value
            cmdTeach.Enabled = Value
        End Set
    End Property

    Public Property OperationMode() As eOperationMode
        Get
            Return vOperationMode
        End Get
        Set(ByVal value As eOperationMode)
            vOperationMode = value

            Select Case vOperationMode
                Case eOperationMode.color
                    PanelR.Visible = True
                    PanelG.Visible = True
                    PanelB.Visible = True

                    ' Label2 is reused as the caption of the single remaining bar in value mode,
                    ' so its text and position swap between the two branches.
                    Label2.Text = "green"
                    Label2.Left = 84

                    Label1.Visible = True
                    Label2.Visible = True
                    Label3.Visible = True

                    PanelRed.BackColor = Color.Red

                Case eOperationMode.value
                    PanelR.Visible = True
                    PanelG.Visible = False
                    PanelB.Visible = False

                    Label2.Text = "value"
                    Label2.Left = 45

                    Label1.Visible = False
                    Label2.Visible = True
                    Label3.Visible = False

                    PanelRed.BackColor = Color.Gray


            End Select

        End Set
    End Property

    Public Property ValueR() As Integer
        Get
            Return vValueR
        End Get
        Set(ByVal value As Integer)
            vValueR = value
            ' Values are percentages of the bar's height minus a 4-pixel margin, e.g. height 104
            ' and value 50 give Top 50 and Height 54, while value 0 still leaves a 4-pixel stub.
            PanelRed.Top = PanelR.Height - 4 - CInt((PanelR.Height - 4) / 100 * value)
            PanelRed.Height = PanelR.Height - PanelRed.Top

            ' In value mode only ValueR drives the swatch; the G and B setters skip the refresh
            ' there.
            If vOperationMode = eOperationMode.color Then
                SetColor()
            Else
                'set brightnes
                SetBrightness()
            End If

        End Set
    End Property

    Public Property ValueG() As Integer
        Get
            Return vValueG
        End Get
        Set(ByVal value As Integer)
            vValueG = value
            PanelGreen.Top = PanelG.Height - 4 - CInt((PanelG.Height - 4) / 100 * value)
            PanelGreen.Height = PanelG.Height - PanelGreen.Top
            If vOperationMode = eOperationMode.color Then
                SetColor()
            End If
        End Set
    End Property

    Public Property ValueB() As Integer
        Get
            Return vValueB
        End Get
        Set(ByVal value As Integer)
            vValueB = value
            PanelBlue.Top = PanelB.Height - 4 - CInt((PanelB.Height - 4) / 100 * value)
            PanelBlue.Height = PanelB.Height - PanelBlue.Top
            If vOperationMode = eOperationMode.color Then
                SetColor()
            End If
        End Set
    End Property

    Private Sub SetBrightness()
        ' 50 gives 127.5, which CInt rounds to the even 128; the clamp catches inputs above 100.
        Dim Value As Integer = CInt(vValueR / 100 * 255)
        If Value > 255 Then Value = 255
        PanelColor.BackColor = Color.FromArgb(Value, Value, Value)
    End Sub


    Private Sub SetColor()
        Dim Red As Integer
        Dim Green As Integer
        Dim Blue As Integer
        ' The 1.2 boost makes channels saturate early: 83 gives 254, while 84 gives 257 and is
        ' clamped to 255.
        Dim Multi As Single = 1.2 '!!!!!!!attention
        Red = CInt((vValueR * 2.55) * Multi)
        If Red > 255 Then Red = 255
        Green = CInt((vValueG * 2.55) * Multi)
        If Green > 255 Then Green = 255
        Blue = CInt((vValueB * 2.55) * Multi)
        If Blue > 255 Then Blue = 255
        PanelColor.BackColor = Color.FromArgb(Red, Green, Blue)
    End Sub

    Private Sub ucTeach_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Setting the size here raises Resize again, but the second pass sets the same values and
        ' so changes nothing.
        Me.Height = 136
        Me.Width = 121
    End Sub

    Private Sub cmdTeach_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTeach.Click
        ' Teach carries no data, so handlers must read the values or TeachName back from the
        ' control.
        RaiseEvent Teach()
    End Sub
End Class

' Draws playing cards onto a panel supplied by the caller. Each card is a small 32 by 16 panel
' placed at the given position. Disegna builds a face-up card from a code: the rank text comes
' from the code modulo 13, and the suit picture comes from the SemiIml image list of Maschera.
' DisegnaSchiena builds a plain blue back marked PBJ. Each call creates new controls and adds them
' to the target panel, and the component keeps no reference to them, so removing drawn cards is
' left to the caller.
Imports PocketBJ.[GLOBAL]
Imports System.Drawing
Imports system.Windows.Forms
Imports System.ComponentModel

Public Class Carta
    Inherits System.ComponentModel.Component

#Region " Component Designer generated code "

    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        MyClass.New()

        'Required for Windows.Forms Class Composition Designer support
        Container.Add(Me)
    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Component Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        components = New System.ComponentModel.Container
    End Sub

#End Region

    ''' <summary>
    ''' Codes 1 to 26 are drawn red and higher codes black. The suit image index is (numcodice - 1)
    ''' \ 13, so each block of 13 codes shares one picture. For example, code 25 gives 25 Mod 13 =
    ''' 12, shown as Q in red with image 1, and code 40 gives 1, shown as A in black with image 3.
    ''' </summary>
    Public Sub Disegna(ByRef Maschera As PocketBJ, ByRef Pannello As Panel, ByVal numcodice As Short, _
                       ByVal PosX As Integer, ByVal PosY As Integer)


        Dim myFigure As String
        Dim PanPunto As New Panel
        Dim Figure As New Label
        Dim NumN As New PictureBox

        PanPunto.BackColor() = Color.White
        Figure.BackColor() = Color.White
        If numcodice <= 26 Then
            Figure.ForeColor() = Color.Red
        Else
            Figure.ForeColor() = Color.Black
        End If

        ' The remainder is stored as text. Select converts it back, replaces 0, 1, 11 and 12 with
        ' K, A, J and Q, and leaves 2 to 10 as digits.
        myFigure = numcodice Mod 13
        Select Case CInt(myFigure)
            Case 0
                myFigure = "K"
            Case 11
                myFigure = "J"
            Case 12
                myFigure = "Q"
            Case 1
                myFigure = "A"
        End Select
        Figure.Text() = myFigure & ""
        Figure.Font = New Font("Verdana", 9, FontStyle.Bold)
        Figure.TextAlign() = ContentAlignment.TopRight
        Figure.Size() = New Size(16, 16)


        NumN.Image = Maschera.SemiIml.Images((numcodice - 1) \ 13)

        PanPunto.Size() = New Size(32, 16)
        PanPunto.Controls.Add(Figure)
        PanPunto.Controls.Add(NumN)
        Pannello.Controls.Add(PanPunto)


        ' The picture fills the whole panel, while the white label, 16 wide, sits at OFFSET over
        ' the right half; bringing the label to front last keeps the rank above the image.
        NumN.Size() = New Size(32, 16)
        NumN.Top = 0
        NumN.Left = 0
        Figure.Top = 0
        Figure.Left = OFFSET
        PanPunto.Top = PosY
        PanPunto.Left = PosX
        PanPunto.BringToFront()
        NumN.BringToFront()
        Figure.BringToFront()
        PanPunto.Visible() = True
        NumN.Visible() = True
        Figure.Visible() = True


    End Sub

    ''' <summary>
    ''' Draws a card back in the same 32 by 16 size as Disegna: a royal blue panel with gold PBJ
    ''' text at left 5, placed at PosX, PosY on Pannello.
    ''' </summary>
    Public Sub DisegnaSchiena(ByRef Maschera As PocketBJ, ByRef Pannello As Panel, ByVal Tipo As Short, _
                              ByVal PosX As Integer, ByVal PosY As Integer)
        Dim PanPunto As New Panel
        Dim Figure As New Label

        PanPunto.BackColor = Color.RoyalBlue
        If Tipo = FACEDOWN Then
        Else
        End If
        Figure.Text = "PBJ"
        Figure.Font = New Font("Verdana", 9, FontStyle.Bold)
        Figure.ForeColor = Color.Gold


        PanPunto.Size() = New Size(32, 16)
        PanPunto.Controls.Add(Figure)
        Pannello.Controls.Add(PanPunto)


        Figure.Top = 0
        Figure.Left = 5
        PanPunto.Top = PosY
        PanPunto.Left = PosX
        PanPunto.BringToFront()
        Figure.BringToFront()
        PanPunto.Visible() = True
        Figure.Visible() = True
    End Sub

End Class

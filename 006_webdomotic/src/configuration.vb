' Builds a four-tab settings window entirely in code: the Application tab for the home, five
' sensor frames, three relay frames and a maintenance tab. It then copies the stored values of
' maison, capteur1 to capteur5 and relais1 to relais3 into the text boxes. maison is recreated
' once in Load. The sensor and relay objects are read again each time the window becomes visible,
' after maj() is called, so reopening the window shows the stored values. Each Enregistrer button
' writes only its own slot back through ModifierMaison, ModifierCapteur or ModifierRelai, after a
' numeric check where a duration is involved. The maintenance buttons delete stored readings or
' completed actions without asking first.
Imports System.ComponentModel
Imports System.Configuration
Imports System.Resources
Imports System.Data.SqlClient
Imports BiblioBase

Partial Public Class configuration
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only base construction and InitializeComponent happen here; every tab page and control
    ''' declared below is created in Load, so those fields stay Nothing until the form first loads.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The four pages built in Load and added to tabctl in this order: Application, Capteurs,
    ''' Relais, Maintenance de la base.
    ''' </summary>
    Dim onglet1 As TabPage
    Dim onglet2 As TabPage
    Dim onglet3 As TabPage
    Dim onglet4 As TabPage

    ''' <summary>
    ''' Declared WithEvents so the Handles clause on its click handler is wired when Load assigns
    ''' the New Button; the labels and text boxes beside it are plain fields because no handler
    ''' listens to them.
    ''' </summary>
    Private WithEvents bouton1onglet1 As Button
    Dim label1onglet1, label2onglet1, label3onglet1 As Label
    Dim textbox1onglet1, textbox3onglet1, textbox2onglet1 As TextBox

    ''' <summary>
    ''' Five frames stacked on the Capteurs tab: three temperature probes then two light probes,
    ''' filled from and saved to capteur1 to capteur5 in that order.
    ''' </summary>
    Dim cadre1onglet2, cadre2onglet2, cadre3onglet2, cadre4onglet2, cadre5onglet2 As GroupBox
    ''' <summary>
    ''' In every sensor frame, field 1 is the sensor name, field 2 its place and field 3 its timing
    ''' in minutes.
    ''' </summary>
    Dim label1cadre1onglet2, label2cadre1onglet2, label3cadre1onglet2 As Label
    Dim textbox1cadre1onglet2, textbox2cadre1onglet2, textbox3cadre1onglet2 As TextBox
    ''' <summary>
    ''' Save button for sensor frame 1; the other sensor frames follow the same shape, each button
    ''' with its own Click handler and slot number.
    ''' </summary>
    Private WithEvents bouton1cadre1onglet2 As Button                                                 'bouton

    Dim label1cadre2onglet2, label2cadre2onglet2, label3cadre2onglet2 As Label
    Dim textbox1cadre2onglet2, textbox2cadre2onglet2, textbox3cadre2onglet2 As TextBox
    Private WithEvents bouton1cadre2onglet2 As Button           'bouton

    Dim label1cadre3onglet2, label2cadre3onglet2, label3cadre3onglet2 As Label
    Dim textbox1cadre3onglet2, textbox2cadre3onglet2, textbox3cadre3onglet2 As TextBox

    Dim label1cadre4onglet2, label2cadre4onglet2, label3cadre4onglet2 As Label
    Dim textbox1cadre4onglet2, textbox2cadre4onglet2, textbox3cadre4onglet2 As TextBox
    Private WithEvents bouton1cadre4onglet2 As Button                                                                            'bouton

    Dim label1cadre5onglet2, label2cadre5onglet2, label3cadre5onglet2 As Label
    Dim textbox1cadre5onglet2, textbox2cadre5onglet2, textbox3cadre5onglet2 As TextBox


    ''' <summary>
    ''' Three relay frames on the Relais tab, tied to relais1 to relais3; in each, field 1 is the
    ''' relay name, field 2 its description and field 3 the pulse length in seconds.
    ''' </summary>
    Dim cadre1onglet3, cadre2onglet3, cadre3onglet3 As GroupBox
    Dim label1cadre1onglet3, label2cadre1onglet3, label3cadre1onglet3 As Label
    Dim textbox1cadre1onglet3, textbox2cadre1onglet3, textbox3cadre1onglet3 As TextBox
    Dim label1cadre2onglet3, label2cadre2onglet3, label3cadre2onglet3 As Label
    Dim textbox1cadre2onglet3, textbox2cadre2onglet3, textbox3cadre2onglet3 As TextBox
    Dim label1cadre3onglet3, label2cadre3onglet3, label3cadre3onglet3 As Label
    Dim textbox1cadre3onglet3, textbox2cadre3onglet3, textbox3cadre3onglet3 As TextBox
    Private WithEvents bouton1cadre3onglet3 As Button                        'bouton

    ''' <summary>
    ''' Clears completed actions; like the other buttons it is WithEvents, so assigning it in Load
    ''' is what hooks bouton2onglet4_Click.
    ''' </summary>
    Private WithEvents bouton2onglet4 As Button                        'bouton

    ''' <summary>
    ''' Runs once per form instance, before the first VisibleChanged on Show. It creates each
    ''' control, fixes its size, position and tab index by hand, parents it to a tab page, adds the
    ''' pages to tabctl, then loads the current values. Layout changes made here are not repeated on
    ''' later shows.
    ''' </summary>
    Private Sub configuration_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        'Ajout des onglets dans le tabctl
        onglet1 = New TabPage
        onglet2 = New TabPage
        onglet3 = New TabPage
        onglet4 = New TabPage

        'pour onglet 4
        onglet4.Text = "Maintenance de la base"

        ' Assigning New Button to the WithEvents field is what attaches bouton1onglet1_Click; a
        ' button created into a local variable instead would leave the handler unconnected.
        bouton1onglet1 = New Button
        label1onglet1 = New Label
        textbox1onglet1 = New TextBox
        label2onglet1 = New Label
        label3onglet1 = New Label
        textbox2onglet1 = New TextBox
        textbox3onglet1 = New TextBox
        onglet1.Text = "Application"

        ' Application tab: text boxes at x=150 in rows 30 px apart (100, 130, 160), labels at
        ' x=40. The labels for rows 2 and 3 sit 5 px lower (135, 165) than their boxes. TabIndex 0
        ' to 2 and then 3 on the button give the keyboard order name, user, password, save.
        textbox1onglet1.TabIndex = 0
        textbox1onglet1.Size = New Size(150, 16)
        textbox1onglet1.Location = New Point(150, 100)

        textbox2onglet1.TabIndex = 1
        textbox2onglet1.Size = New Size(150, 16)
        textbox2onglet1.Location = New Point(150, 130)

        textbox3onglet1.TabIndex = 2
        textbox3onglet1.Size = New Size(150, 16)
        textbox3onglet1.Location = New Point(150, 160)

        label1onglet1.Text = "Nom de la maison :"
        label1onglet1.Size = New Size(150, 16)
        label1onglet1.Location = New Point(40, 100)


        label2onglet1.Text = "Nom de l'utilisateur :"
        label2onglet1.Size = New Size(150, 16)
        label2onglet1.Location = New Point(40, 135)

        label3onglet1.Text = "Mot de passe :"
        label3onglet1.Size = New Size(150, 16)
        label3onglet1.Location = New Point(40, 165)

        bouton1onglet1.TabIndex = 3
        bouton1onglet1.Size = New Size(92, 24)
        bouton1onglet1.Location = New Point(220, 310)
        bouton1onglet1.Text = "Enregistrer"
        ' Order of Add here does not change keyboard order, which comes from the TabIndex values
        ' set above.
        onglet1.Controls.Add(textbox3onglet1)
        onglet1.Controls.Add(textbox2onglet1)
        onglet1.Controls.Add(label3onglet1)
        onglet1.Controls.Add(label2onglet1)
        onglet1.Controls.Add(textbox1onglet1)
        onglet1.Controls.Add(bouton1onglet1)
        onglet1.Controls.Add(label1onglet1)


        'pour onglet 2
        cadre1onglet2 = New GroupBox
        cadre2onglet2 = New GroupBox
        cadre3onglet2 = New GroupBox
        cadre4onglet2 = New GroupBox
        cadre5onglet2 = New GroupBox


        label1cadre1onglet2 = New Label
        textbox1cadre1onglet2 = New TextBox
        label2cadre1onglet2 = New Label
        textbox2cadre1onglet2 = New TextBox
        label3cadre1onglet2 = New Label
        textbox3cadre1onglet2 = New TextBox
        ' Every WithEvents save button must be created before the form can be used, since the
        ' assignment itself hooks its Click handler.
        bouton1cadre1onglet2 = New Button
        label1cadre2onglet2 = New Label
        textbox1cadre2onglet2 = New TextBox
        label2cadre2onglet2 = New Label
        textbox2cadre2onglet2 = New TextBox
        label3cadre2onglet2 = New Label
        textbox3cadre2onglet2 = New TextBox
        bouton1cadre2onglet2 = New Button
        label1cadre3onglet2 = New Label
        textbox1cadre3onglet2 = New TextBox
        label2cadre3onglet2 = New Label
        textbox2cadre3onglet2 = New TextBox
        label3cadre3onglet2 = New Label
        textbox3cadre3onglet2 = New TextBox
        bouton1cadre3onglet2 = New Button
        label1cadre4onglet2 = New Label
        textbox1cadre4onglet2 = New TextBox
        label2cadre4onglet2 = New Label
        textbox2cadre4onglet2 = New TextBox
        label3cadre4onglet2 = New Label
        textbox3cadre4onglet2 = New TextBox
        bouton1cadre4onglet2 = New Button
        label1cadre5onglet2 = New Label
        textbox1cadre5onglet2 = New TextBox
        label2cadre5onglet2 = New Label
        textbox2cadre5onglet2 = New TextBox
        label3cadre5onglet2 = New Label
        textbox3cadre5onglet2 = New TextBox
        bouton1cadre5onglet2 = New Button
        ' Frames are 535 x 100 and stacked 100 px apart from y=1 (1, 101, 201, 301, 401). A
        ' frame's labels, boxes and button are children of the tab, not of the frame, so their
        ' Locations are tab coordinates. In frame 1, rows at 20, 45 and 69 are the frame top plus
        ' 19, 44 and 68. Moving a frame means moving its seven controls by the same amount.
        cadre1onglet2.Size = New Size(535, 100)
        cadre1onglet2.Location = New Point(1, 1)
        cadre1onglet2.Text = "Sonde de température 1 "
        label1cadre1onglet2.Text = "Nom du capteur :"
        label1cadre1onglet2.Size = New Size(100, 16)
        label1cadre1onglet2.Location = New Point(7, 20)
        ' TabIndex runs 0 to 19 across all five frames, four per frame (name, place, timing,
        ' save). It works as one sequence because every one of these controls has the tab page as
        ' parent.
        textbox1cadre1onglet2.TabIndex = 0
        textbox1cadre1onglet2.Size = New Size(150, 16)
        textbox1cadre1onglet2.Location = New Point(115, 20)
        label2cadre1onglet2.Text = "Lieu du capteur :"
        label2cadre1onglet2.Size = New Size(100, 16)
        label2cadre1onglet2.Location = New Point(7, 45)
        textbox2cadre1onglet2.TabIndex = 1
        textbox2cadre1onglet2.Size = New Size(200, 16)
        textbox2cadre1onglet2.Location = New Point(115, 45)
        label3cadre1onglet2.Text = "Timing (en minutes):"
        label3cadre1onglet2.Size = New Size(130, 16)
        label3cadre1onglet2.Location = New Point(7, 69)
        textbox3cadre1onglet2.TabIndex = 2
        textbox3cadre1onglet2.Size = New Size(60, 16)
        textbox3cadre1onglet2.Location = New Point(115, 69)
        bouton1cadre1onglet2.TabIndex = 3
        bouton1cadre1onglet2.Size = New Size(92, 24)
        bouton1cadre1onglet2.Location = New Point(400, 69)
        bouton1cadre1onglet2.Text = "Enregistrer"

        ' Worked offset: frame 2 starts at y=101, so its rows land at 101+19=120, 101+44=145 and
        ' 101+68=169, and its button also sits at 169, as in frame 1.
        cadre2onglet2.Location = New Point(1, 101)
        cadre2onglet2.Size = New Size(535, 100)
        cadre2onglet2.Text = "Sonde de température 2 "
        label1cadre2onglet2.Text = "Nom du capteur :"
        label1cadre2onglet2.Size = New Size(100, 16)
        label1cadre2onglet2.Location = New Point(7, 120)
        textbox1cadre2onglet2.TabIndex = 4
        textbox1cadre2onglet2.Size = New Size(150, 16)
        textbox1cadre2onglet2.Location = New Point(115, 120)
        label2cadre2onglet2.Text = "Lieu du capteur :"
        label2cadre2onglet2.Size = New Size(100, 16)
        label2cadre2onglet2.Location = New Point(7, 145)
        textbox2cadre2onglet2.TabIndex = 5
        textbox2cadre2onglet2.Size = New Size(200, 16)
        textbox2cadre2onglet2.Location = New Point(115, 145)
        label3cadre2onglet2.Text = "Timing (en minutes):"
        label3cadre2onglet2.Size = New Size(130, 16)
        label3cadre2onglet2.Location = New Point(7, 169)
        textbox3cadre2onglet2.TabIndex = 6
        textbox3cadre2onglet2.Size = New Size(60, 16)
        textbox3cadre2onglet2.Location = New Point(115, 169)
        bouton1cadre2onglet2.TabIndex = 7
        bouton1cadre2onglet2.Size = New Size(92, 24)
        bouton1cadre2onglet2.Location = New Point(400, 169)
        bouton1cadre2onglet2.Text = "Enregistrer"

        cadre3onglet2.Location = New Point(1, 201)
        cadre3onglet2.Size = New Size(535, 100)
        cadre3onglet2.Text = "Sonde de température 3 "
        label1cadre3onglet2.Text = "Nom du capteur :"
        label1cadre3onglet2.Size = New Size(100, 16)
        label1cadre3onglet2.Location = New Point(7, 220)
        textbox1cadre3onglet2.TabIndex = 8
        textbox1cadre3onglet2.Size = New Size(150, 16)
        textbox1cadre3onglet2.Location = New Point(115, 220)
        label2cadre3onglet2.Text = "Lieu du capteur :"
        label2cadre3onglet2.Size = New Size(100, 16)
        label2cadre3onglet2.Location = New Point(7, 245)
        textbox2cadre3onglet2.TabIndex = 9
        textbox2cadre3onglet2.Size = New Size(200, 16)
        textbox2cadre3onglet2.Location = New Point(115, 245)
        label3cadre3onglet2.Text = "Timing (en minutes):"
        label3cadre3onglet2.Size = New Size(130, 16)
        label3cadre3onglet2.Location = New Point(7, 269)
        textbox3cadre3onglet2.TabIndex = 10
        textbox3cadre3onglet2.Size = New Size(60, 16)
        textbox3cadre3onglet2.Location = New Point(115, 269)
        bouton1cadre3onglet2.TabIndex = 11
        bouton1cadre3onglet2.Size = New Size(92, 24)
        bouton1cadre3onglet2.Location = New Point(400, 269)
        bouton1cadre3onglet2.Text = "Enregistrer"


        ' The light probes use the same field layout, labels and timing unit as the temperature
        ' probes; only the frame title differs.
        cadre4onglet2.Location = New Point(1, 301)
        cadre4onglet2.Size = New Size(535, 100)
        cadre4onglet2.Text = "Sonde de lumière 1 "
        label1cadre4onglet2.Text = "Nom du capteur :"
        label1cadre4onglet2.Size = New Size(100, 16)
        label1cadre4onglet2.Location = New Point(7, 320)
        textbox1cadre4onglet2.TabIndex = 12
        textbox1cadre4onglet2.Size = New Size(150, 16)
        textbox1cadre4onglet2.Location = New Point(115, 320)
        label2cadre4onglet2.Text = "Lieu du capteur :"
        label2cadre4onglet2.Size = New Size(100, 16)
        label2cadre4onglet2.Location = New Point(7, 345)
        textbox2cadre4onglet2.TabIndex = 13
        textbox2cadre4onglet2.Size = New Size(200, 16)
        textbox2cadre4onglet2.Location = New Point(115, 345)
        label3cadre4onglet2.Text = "Timing (en minutes):"
        label3cadre4onglet2.Size = New Size(130, 16)
        label3cadre4onglet2.Location = New Point(7, 369)
        textbox3cadre4onglet2.TabIndex = 14
        textbox3cadre4onglet2.Size = New Size(60, 16)
        textbox3cadre4onglet2.Location = New Point(115, 369)
        bouton1cadre4onglet2.TabIndex = 15
        bouton1cadre4onglet2.Size = New Size(92, 24)
        bouton1cadre4onglet2.Location = New Point(400, 369)
        bouton1cadre4onglet2.Text = "Enregistrer"


        ' The last frame ends at 401+100=501, the lowest point the Capteurs tab must show.
        cadre5onglet2.Location = New Point(1, 401)
        cadre5onglet2.Size = New Size(535, 100)
        cadre5onglet2.Text = "Sonde de lumière 2"
        label1cadre5onglet2.Text = "Nom du capteur :"
        label1cadre5onglet2.Size = New Size(100, 16)
        label1cadre5onglet2.Location = New Point(7, 420)
        textbox1cadre5onglet2.TabIndex = 16
        textbox1cadre5onglet2.Size = New Size(150, 16)
        textbox1cadre5onglet2.Location = New Point(115, 420)
        label2cadre5onglet2.Text = "Lieu du capteur :"
        label2cadre5onglet2.Size = New Size(100, 16)
        label2cadre5onglet2.Location = New Point(7, 445)
        textbox2cadre5onglet2.TabIndex = 17
        textbox2cadre5onglet2.Size = New Size(200, 16)
        textbox2cadre5onglet2.Location = New Point(115, 445)
        label3cadre5onglet2.Text = "Timing (en minutes):"
        label3cadre5onglet2.Size = New Size(130, 16)
        label3cadre5onglet2.Location = New Point(7, 469)
        textbox3cadre5onglet2.TabIndex = 18
        textbox3cadre5onglet2.Size = New Size(60, 16)
        textbox3cadre5onglet2.Location = New Point(115, 469)
        bouton1cadre5onglet2.TabIndex = 19
        bouton1cadre5onglet2.Size = New Size(92, 24)
        bouton1cadre5onglet2.Location = New Point(400, 469)
        bouton1cadre5onglet2.Text = "Enregistrer"


        ' All fields are added before any frame. A control added earlier sits higher in the
        ' z-order, so the frames, added last, are drawn behind the labels and boxes that overlap
        ' them rather than covering them.
        onglet2.Controls.Add(bouton1cadre5onglet2)
        onglet2.Controls.Add(textbox3cadre5onglet2)
        onglet2.Controls.Add(label3cadre5onglet2)
        onglet2.Controls.Add(textbox2cadre5onglet2)
        onglet2.Controls.Add(label2cadre5onglet2)
        onglet2.Controls.Add(textbox1cadre5onglet2)
        onglet2.Controls.Add(label1cadre5onglet2)

        onglet2.Controls.Add(bouton1cadre4onglet2)
        onglet2.Controls.Add(textbox3cadre4onglet2)
        onglet2.Controls.Add(label3cadre4onglet2)
        onglet2.Controls.Add(textbox2cadre4onglet2)
        onglet2.Controls.Add(label2cadre4onglet2)
        onglet2.Controls.Add(textbox1cadre4onglet2)
        onglet2.Controls.Add(label1cadre4onglet2)

        onglet2.Controls.Add(bouton1cadre3onglet2)
        onglet2.Controls.Add(textbox3cadre3onglet2)
        onglet2.Controls.Add(label3cadre3onglet2)
        onglet2.Controls.Add(textbox2cadre3onglet2)
        onglet2.Controls.Add(label2cadre3onglet2)
        onglet2.Controls.Add(textbox1cadre3onglet2)
        onglet2.Controls.Add(label1cadre3onglet2)

        onglet2.Controls.Add(bouton1cadre2onglet2)
        onglet2.Controls.Add(textbox3cadre2onglet2)
        onglet2.Controls.Add(label3cadre2onglet2)
        onglet2.Controls.Add(textbox2cadre2onglet2)
        onglet2.Controls.Add(label2cadre2onglet2)
        onglet2.Controls.Add(textbox1cadre2onglet2)
        onglet2.Controls.Add(label1cadre2onglet2)

        onglet2.Controls.Add(bouton1cadre1onglet2)
        onglet2.Controls.Add(textbox3cadre1onglet2)
        onglet2.Controls.Add(label3cadre1onglet2)
        onglet2.Controls.Add(textbox2cadre1onglet2)
        onglet2.Controls.Add(label2cadre1onglet2)
        onglet2.Controls.Add(textbox1cadre1onglet2)
        onglet2.Controls.Add(label1cadre1onglet2)
        onglet2.Controls.Add(cadre1onglet2)

        onglet2.Controls.Add(cadre2onglet2)
        onglet2.Controls.Add(cadre3onglet2)
        onglet2.Controls.Add(cadre4onglet2)
        onglet2.Controls.Add(cadre5onglet2)

        'pour onglet3 : 3 cadres
        cadre1onglet3 = New GroupBox
        cadre2onglet3 = New GroupBox
        cadre3onglet3 = New GroupBox
        label1cadre1onglet3 = New Label
        label2cadre1onglet3 = New Label
        label3cadre1onglet3 = New Label

        textbox1cadre1onglet3 = New TextBox
        textbox2cadre1onglet3 = New TextBox
        textbox3cadre1onglet3 = New TextBox

        bouton1cadre1onglet3 = New Button

        label1cadre2onglet3 = New Label
        label2cadre2onglet3 = New Label
        label3cadre2onglet3 = New Label

        textbox1cadre2onglet3 = New TextBox
        textbox2cadre2onglet3 = New TextBox
        textbox3cadre2onglet3 = New TextBox

        bouton1cadre2onglet3 = New Button

        label1cadre3onglet3 = New Label
        label2cadre3onglet3 = New Label
        label3cadre3onglet3 = New Label

        textbox1cadre3onglet3 = New TextBox
        textbox2cadre3onglet3 = New TextBox
        textbox3cadre3onglet3 = New TextBox

        bouton1cadre3onglet3 = New Button


        ' Relay rows sit at frame top plus 14, 39 and 64 (frame 1: 15, 40, 65), with boxes at
        ' x=150. The save button keeps the sensor tab's offset of 68 (69, 169, 269), which puts it
        ' 4 px below the third row.
        cadre1onglet3.Text = "Commande relais 1"
        cadre1onglet3.Size = New Size(535, 100)
        cadre1onglet3.Location = New Point(1, 1)
        label1cadre1onglet3.Text = "Nom du relais :"
        label1cadre1onglet3.Size = New Size(150, 16)
        label1cadre1onglet3.Location = New Point(7, 15)

        ' TabIndex again runs as one sequence, 0 to 11 over the three frames, four per frame:
        ' name, description, pulse, save.
        textbox1cadre1onglet3.TabIndex = 0
        textbox1cadre1onglet3.Size = New Size(150, 16)
        textbox1cadre1onglet3.Location = New Point(150, 15)

        label2cadre1onglet3.Text = "Description :"
        label2cadre1onglet3.Size = New Size(100, 16)
        label2cadre1onglet3.Location = New Point(7, 40)

        textbox2cadre1onglet3.TabIndex = 1
        textbox2cadre1onglet3.Size = New Size(200, 16)
        textbox2cadre1onglet3.Location = New Point(150, 40)

        label3cadre1onglet3.Text = "Durée impulsion (secondes):"
        label3cadre1onglet3.Size = New Size(150, 16)
        label3cadre1onglet3.Location = New Point(7, 65)

        textbox3cadre1onglet3.TabIndex = 2
        textbox3cadre1onglet3.Size = New Size(150, 16)
        textbox3cadre1onglet3.Location = New Point(150, 65)

        bouton1cadre1onglet3.Text = "Enregistrer"
        bouton1cadre1onglet3.TabIndex = 3
        bouton1cadre1onglet3.Size = New Size(92, 24)
        bouton1cadre1onglet3.Location = New Point(400, 69)


        ' Frame 2 rows: 101+14=115, 101+39=140 and 101+64=165, with the button at 169.
        label1cadre2onglet3.Text = "Nom du relais :"
        label1cadre2onglet3.Size = New Size(150, 16)
        label1cadre2onglet3.Location = New Point(7, 115)

        textbox1cadre2onglet3.TabIndex = 4
        textbox1cadre2onglet3.Size = New Size(150, 16)
        textbox1cadre2onglet3.Location = New Point(150, 115)

        label2cadre2onglet3.Text = "Description :"
        label2cadre2onglet3.Size = New Size(100, 16)
        label2cadre2onglet3.Location = New Point(7, 140)

        textbox2cadre2onglet3.TabIndex = 5
        textbox2cadre2onglet3.Size = New Size(200, 16)
        textbox2cadre2onglet3.Location = New Point(150, 140)

        label3cadre2onglet3.Text = "Durée impulsion (secondes):"
        label3cadre2onglet3.Size = New Size(150, 16)
        label3cadre2onglet3.Location = New Point(7, 165)

        textbox3cadre2onglet3.TabIndex = 6
        textbox3cadre2onglet3.Size = New Size(150, 16)
        textbox3cadre2onglet3.Location = New Point(150, 165)

        bouton1cadre2onglet3.Text = "Enregistrer"
        bouton1cadre2onglet3.TabIndex = 7
        bouton1cadre2onglet3.Size = New Size(92, 24)
        bouton1cadre2onglet3.Location = New Point(400, 169)

        cadre2onglet3.Text = "Commande relais 2"
        cadre2onglet3.Size = New Size(535, 100)
        cadre2onglet3.Location = New Point(1, 101)

        label1cadre3onglet3.Text = "Nom du relais :"
        label1cadre3onglet3.Size = New Size(150, 16)
        label1cadre3onglet3.Location = New Point(7, 215)

        textbox1cadre3onglet3.TabIndex = 8
        textbox1cadre3onglet3.Size = New Size(150, 16)
        textbox1cadre3onglet3.Location = New Point(150, 215)

        label2cadre3onglet3.Text = "Description :"
        label2cadre3onglet3.Size = New Size(100, 16)
        label2cadre3onglet3.Location = New Point(7, 240)

        textbox2cadre3onglet3.TabIndex = 9
        textbox2cadre3onglet3.Size = New Size(200, 16)
        textbox2cadre3onglet3.Location = New Point(150, 240)

        label3cadre3onglet3.Text = "Durée impulsion (secondes):"
        label3cadre3onglet3.Size = New Size(150, 16)
        label3cadre3onglet3.Location = New Point(7, 265)

        textbox3cadre3onglet3.TabIndex = 10
        textbox3cadre3onglet3.Size = New Size(150, 16)
        textbox3cadre3onglet3.Location = New Point(150, 265)

        bouton1cadre3onglet3.Text = "Enregistrer"
        bouton1cadre3onglet3.TabIndex = 11
        bouton1cadre3onglet3.Size = New Size(92, 24)
        bouton1cadre3onglet3.Location = New Point(400, 269)

        cadre3onglet3.Text = "Commande relais 3"
        cadre3onglet3.Size = New Size(535, 100)
        cadre3onglet3.Location = New Point(1, 201)
        label1cadre1onglet3.Size = New Size(150, 16)
        label1cadre1onglet3.Location = New Point(7, 15)

        ' Same z-order rule as on the Capteurs tab: fields first and frames last, so the frames
        ' stay behind the fields.
        onglet3.Controls.Add(bouton1cadre3onglet3)
        onglet3.Controls.Add(textbox3cadre3onglet3)
        onglet3.Controls.Add(textbox2cadre3onglet3)
        onglet3.Controls.Add(textbox1cadre3onglet3)
        onglet3.Controls.Add(label3cadre3onglet3)
        onglet3.Controls.Add(label2cadre3onglet3)
        onglet3.Controls.Add(label1cadre3onglet3)

        onglet3.Controls.Add(bouton1cadre2onglet3)
        onglet3.Controls.Add(textbox3cadre2onglet3)
        onglet3.Controls.Add(textbox2cadre2onglet3)
        onglet3.Controls.Add(textbox1cadre2onglet3)
        onglet3.Controls.Add(label3cadre2onglet3)
        onglet3.Controls.Add(label2cadre2onglet3)
        onglet3.Controls.Add(label1cadre2onglet3)

        onglet3.Controls.Add(bouton1cadre1onglet3)
        onglet3.Controls.Add(textbox3cadre1onglet3)
        onglet3.Controls.Add(textbox2cadre1onglet3)
        onglet3.Controls.Add(textbox1cadre1onglet3)
        onglet3.Controls.Add(label3cadre1onglet3)
        onglet3.Controls.Add(label2cadre1onglet3)
        onglet3.Controls.Add(label1cadre1onglet3)

        onglet3.Controls.Add(cadre3onglet3)
        onglet3.Controls.Add(cadre2onglet3)
        onglet3.Controls.Add(cadre1onglet3)

        onglet2.Text = "Capteurs"
        onglet3.Text = "Relais"

        'pour onglet 4
        bouton1onglet4 = New Button
        ' Both maintenance buttons sit at x=100, at y=100 and y=140.
        bouton1onglet4.Text = "Effacer les relevés"
        bouton1onglet4.TabIndex = 1
        bouton1onglet4.Size = New Size(120, 24)
        bouton1onglet4.Location = New Point(100, 100)
        onglet4.Controls.Add(bouton1onglet4)

        bouton2onglet4 = New Button
        bouton2onglet4.Text = "Effacer les actions faites"
        bouton2onglet4.TabIndex = 1
        bouton2onglet4.Size = New Size(140, 24)
        bouton2onglet4.Location = New Point(100, 140)
        onglet4.Controls.Add(bouton2onglet4)
        onglet4.Controls.Add(bouton1onglet4)

        ' Tabs appear left to right in the order they are added.
        tabctl.Controls.Add(onglet1)
        tabctl.Controls.Add(onglet2)
        tabctl.Controls.Add(onglet3)
        tabctl.Controls.Add(onglet4)


        ' maison is replaced with a new Maison built from 1. The Application save button and the
        ' VisibleChanged refresh both use this same instance rather than creating another.
        maison = New Maison(1)
        textbox1onglet1.Text = maison.Nom
        textbox2onglet1.Text = maison.Utilisateur
        textbox3onglet1.Text = maison.MotDePasse

        ' maj() is called before capteur1 to capteur5 and relais1 to relais3 are read, so whatever
        ' it prepares is in place when the boxes are filled. Keep it ahead of these reads.
        maj()

        ' mise à jour de la configuration des capteurs
        textbox1cadre1onglet2.Text = capteur1.Nom
        textbox2cadre1onglet2.Text = capteur1.Lieu
        ' Timing is assigned straight to Text and shown in its string form. On save it comes back
        ' through IsNumeric and CInt.
        textbox3cadre1onglet2.Text = capteur1.Timing
        textbox1cadre2onglet2.Text = capteur2.Nom
        textbox2cadre2onglet2.Text = capteur2.Lieu
        textbox3cadre2onglet2.Text = capteur2.Timing
        textbox1cadre3onglet2.Text = capteur3.Nom
        textbox2cadre3onglet2.Text = capteur3.Lieu
        textbox3cadre3onglet2.Text = capteur3.Timing
        textbox1cadre4onglet2.Text = capteur4.Nom
        textbox2cadre4onglet2.Text = capteur4.Lieu
        textbox3cadre4onglet2.Text = capteur4.Timing
        textbox1cadre5onglet2.Text = capteur5.Nom
        textbox2cadre5onglet2.Text = capteur5.Lieu
        textbox3cadre5onglet2.Text = capteur5.Timing

        ' mise à jour de la configuration des relais
        textbox1cadre1onglet3.Text = relais1.Nom
        textbox2cadre1onglet3.Text = relais1.Description
        textbox3cadre1onglet3.Text = relais1.Timing
        textbox1cadre2onglet3.Text = relais2.Nom
        textbox2cadre2onglet3.Text = relais2.Description
        textbox3cadre2onglet3.Text = relais2.Timing
        textbox1cadre3onglet3.Text = relais3.Nom
        textbox2cadre3onglet3.Text = relais3.Description
        textbox3cadre3onglet3.Text = relais3.Timing


    End Sub

    Private Sub bouton1onglet1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bouton1onglet1.Click
        ' The text boxes are passed as typed, empty strings included, and the house keeps its COM
        ' port. The confirmation only appears if ModifierMaison returns without throwing.
        maison.ModifierMaison(textbox1onglet1.Text, textbox2onglet1.Text, textbox3onglet1.Text, maison.NumPortCom)
        MsgBox("Les informations sur la configuration de l'application on été prises en compte", MsgBoxStyle.Information, "WebDomotic-Configuration")
    End Sub

    ''' <summary>
    ''' VisibleChanged fires on both show and hide, and the Visible test limits the refresh to
    ''' showing. On the first Show it runs right after Load, so the boxes are filled twice; on later
    ''' shows it is the only refresh. Text typed but not saved before the form was hidden is
    ''' replaced by the stored values.
    ''' </summary>
    Private Sub configuration_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.VisibleChanged
        If Visible Then
            ' Same order as in Load: maj() first, then the reads of maison and the sensor and
            ' relay objects.
            maj()
            ' mise à jour de la configuration de l'application
            textbox1onglet1.Text = maison.Nom
            textbox2onglet1.Text = maison.Utilisateur
            textbox3onglet1.Text = maison.MotDePasse

            ' mise à jour de la configuration des capteurs
            textbox1cadre1onglet2.Text = capteur1.Nom
            textbox2cadre1onglet2.Text = capteur1.Lieu
            textbox3cadre1onglet2.Text = capteur1.Timing
            textbox1cadre2onglet2.Text = capteur2.Nom
            textbox2cadre2onglet2.Text = capteur2.Lieu
            textbox3cadre2onglet2.Text = capteur2.Timing
            textbox1cadre3onglet2.Text = capteur3.Nom
            textbox2cadre3onglet2.Text = capteur3.Lieu
            textbox3cadre3onglet2.Text = capteur3.Timing
            textbox1cadre4onglet2.Text = capteur4.Nom
            textbox2cadre4onglet2.Text = capteur4.Lieu
            textbox3cadre4onglet2.Text = capteur4.Timing
            textbox1cadre5onglet2.Text = capteur5.Nom
            textbox2cadre5onglet2.Text = capteur5.Lieu
            textbox3cadre5onglet2.Text = capteur5.Timing

            ' mise à jour de la configuration des relais
            textbox1cadre1onglet3.Text = relais1.Nom
            textbox2cadre1onglet3.Text = relais1.Description
            textbox3cadre1onglet3.Text = relais1.Timing
            textbox1cadre2onglet3.Text = relais2.Nom
            textbox2cadre2onglet3.Text = relais2.Description
            textbox3cadre2onglet3.Text = relais2.Timing
            textbox1cadre3onglet3.Text = relais3.Nom
            textbox2cadre3onglet3.Text = relais3.Description
            textbox3cadre3onglet3.Text = relais3.Timing

        End If
    End Sub

    Private Sub bouton1cadre1onglet2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bouton1cadre1onglet2.Click
        ' Empty or non-numeric text is refused with a message and nothing is saved. CInt is
        ' evaluated before ModifierCapteur is called, so values beyond Int32 throw
        ' OverflowException and nothing is saved. A decimal is rounded to even, so 2.5 gives 2
        ' and 3.5 gives 4, and the decimal separator follows the current culture.
        If Not IsNumeric(textbox3cadre1onglet2.Text) Then MsgBox("Le timing doit être un nombre", MsgBoxStyle.Exclamation, "WebDomotic-Configuration") : Exit Sub
        ' Arguments are slot number, name, place, timing, then 1. The slot number ties this frame
        ' to sensor 1, so it must match both the frame and capteur1.
        capteur1.ModifierCapteur(1, textbox1cadre1onglet2.Text, textbox2cadre1onglet2.Text, CInt(textbox3cadre1onglet2.Text), 1)
        MsgBox("Les informations sur la configuration du capteur ont été prises en compte", MsgBoxStyle.Information, "WebDomotic-Configuration")
    End Sub

    ''' <summary>
    ''' Same check and conversion as sensor 1, written to slot 2 through capteur2. IsNumeric accepts
    ''' forms such as "1e3" or " 12 ", which CInt turns into 1000 and 12; a negative value such as
    ''' -5 also passes and is sent as -5.
    ''' </summary>
    Private Sub bouton1cadre2onglet2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bouton1cadre2onglet2.Click
        If Not IsNumeric(textbox3cadre2onglet2.Text) Then MsgBox("Le timing doit être un nombre", MsgBoxStyle.Exclamation, "WebDomotic-Configuration") : Exit Sub
        capteur2.ModifierCapteur(2, textbox1cadre2onglet2.Text, textbox2cadre2onglet2.Text, CInt(textbox3cadre2onglet2.Text), 1)
        MsgBox("Les informations sur la configuration du capteur ont été prises en compte", MsgBoxStyle.Information, "WebDomotic-Configuration")
    End Sub

    ''' <summary>
    ''' Slot 3, the last temperature probe, with the same validation and argument order as slot 1.
    ''' </summary>
    Private Sub bouton1cadre3onglet2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bouton1cadre3onglet2.Click
        If Not IsNumeric(textbox3cadre3onglet2.Text) Then MsgBox("Le timing doit être un nombre", MsgBoxStyle.Exclamation, "WebDomotic-Configuration") : Exit Sub
        capteur3.ModifierCapteur(3, textbox1cadre3onglet2.Text, textbox2cadre3onglet2.Text, CInt(textbox3cadre3onglet2.Text), 1)
        MsgBox("Les informations sur la configuration du capteur ont été prises en compte", MsgBoxStyle.Information, "WebDomotic-Configuration")
    End Sub

    ''' <summary>
    ''' Slot 4 is the first light probe; the timing goes through the same IsNumeric and CInt steps
    ''' as the temperature frames.
    ''' </summary>
    Private Sub bouton1cadre4onglet2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bouton1cadre4onglet2.Click
        If Not IsNumeric(textbox3cadre4onglet2.Text) Then MsgBox("Le timing doit être un nombre", MsgBoxStyle.Exclamation, "WebDomotic-Configuration") : Exit Sub
        capteur4.ModifierCapteur(4, textbox1cadre4onglet2.Text, textbox2cadre4onglet2.Text, CInt(textbox3cadre4onglet2.Text), 1)
        MsgBox("Les informations sur la configuration du capteur ont été prises en compte", MsgBoxStyle.Information, "WebDomotic-Configuration")
    End Sub

    ''' <summary>
    ''' Slot 5, the second light probe; a non-numeric timing stops here with the warning and nothing
    ''' is saved.
    ''' </summary>
    Private Sub bouton1cadre5onglet2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bouton1cadre5onglet2.Click
        If Not IsNumeric(textbox3cadre5onglet2.Text) Then MsgBox("Le timing doit être un nombre", MsgBoxStyle.Exclamation, "WebDomotic-Configuration") : Exit Sub
        capteur5.ModifierCapteur(5, textbox1cadre5onglet2.Text, textbox2cadre5onglet2.Text, CInt(textbox3cadre5onglet2.Text), 1)
        MsgBox("Les informations sur la configuration du capteur ont été prises en compte", MsgBoxStyle.Information, "WebDomotic-Configuration")
    End Sub

    ''' <summary>
    ''' The pulse length goes through the same IsNumeric and CInt steps as a sensor timing.
    ''' ModifierRelai takes the duration before the description, whereas ModifierCapteur takes the
    ''' place before the timing, so keep each argument order when editing these calls.
    ''' </summary>
    Private Sub bouton1cadre1onglet3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bouton1cadre1onglet3.Click
        If Not IsNumeric(textbox3cadre1onglet3.Text) Then MsgBox("La durée d'impulsion doit être un nombre", MsgBoxStyle.Exclamation, "WebDomotic-Configuration") : Exit Sub
        relais1.ModifierRelai(1, textbox1cadre1onglet3.Text, CInt(textbox3cadre1onglet3.Text), textbox2cadre1onglet3.Text, 1)
        MsgBox("Les informations sur la configuration du relais ont été prises en compte", MsgBoxStyle.Information, "WebDomotic-Configuration")
    End Sub

    ''' <summary>
    ''' Relay slot 2, through relais2; the confirmation only appears if ModifierRelai returns
    ''' without throwing.
    ''' </summary>
    Private Sub bouton1cadre2onglet3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bouton1cadre2onglet3.Click
        If Not IsNumeric(textbox3cadre2onglet3.Text) Then MsgBox("La durée d'impulsion doit être un nombre", MsgBoxStyle.Exclamation, "WebDomotic-Configuration") : Exit Sub
        relais2.ModifierRelai(2, textbox1cadre2onglet3.Text, CInt(textbox3cadre2onglet3.Text), textbox2cadre2onglet3.Text, 1)
        MsgBox("Les informations sur la configuration du relais ont été prises en compte", MsgBoxStyle.Information, "WebDomotic-Configuration")
    End Sub

    ''' <summary>
    ''' Relay slot 3, through relais3; an empty pulse box fails IsNumeric and nothing is saved.
    ''' </summary>
    Private Sub bouton1cadre3onglet3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bouton1cadre3onglet3.Click
        If Not IsNumeric(textbox3cadre3onglet3.Text) Then MsgBox("La durée d'impulsion doit être un nombre", MsgBoxStyle.Exclamation, "WebDomotic-Configuration") : Exit Sub
        relais3.ModifierRelai(3, textbox1cadre3onglet3.Text, CInt(textbox3cadre3onglet3.Text), textbox2cadre3onglet3.Text, 1)
        MsgBox("Les informations sur la configuration du relais ont été prises en compte", MsgBoxStyle.Information, "WebDomotic-Configuration")
    End Sub

    ''' <summary>
    ''' Deletes the readings on a single click with no prompt. The message is shown only if
    ''' EffacerReleve returns without throwing. Setting relever to Nothing only drops this local
    ''' reference.
    ''' </summary>
    Private Sub bouton1onglet4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bouton1onglet4.Click
        Dim relever As New Releve()
        relever.EffacerReleve()
        MsgBox("Tous les relevés ont été éffacé", MsgBoxStyle.Information, "Maintenance de la base")
        relever = Nothing
    End Sub

    Private Sub bouton2onglet4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bouton2onglet4.Click
        ' Qualified with BiblioBase because Action alone would also match System.Action, the
        ' delegate type, and the name would be ambiguous.
        Dim act As New BiblioBase.Action()
        act.EffacerActionsFaites()
        ' The message appears only after EffacerActionsFaites returns, and no confirmation is
        ' asked before the deletion.
        MsgBox("Toutes les action faites ont été effacées", MsgBoxStyle.Information, "Maintenance de la base")
    End Sub

End Class

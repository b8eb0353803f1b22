''' <summary>
''' Splash form that, on load, shows the product name and version and gives the form an image and
''' accent colour for the current module. Load calls ImgLoad, which reads the shared Glb_Modulo as
''' it is at that moment. Load then writes the product name into Glb_Modulo and starts Timer1.
''' </summary>
Public NotInheritable Class frmIntroSistema
    Private msjInfo As String

    Private Sub frmIntroSistema_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Se le asigna el módulo a trabajar, para sobre ese se manejan las acciones del sistema
        ImgLoad()
        lblTitulo.Text = My.Application.Info.ProductName
        ' Glb_Modulo is shared beyond this form, so a later ImgLoad call would match on this
        ' product name.
        Glb_Modulo = My.Application.Info.ProductName
        lblVersion.Text = " V " + My.Application.Info.Version.ToString()
        Timer1.Start()
    End Sub

    Public Sub ImgLoad()
        ' Holds the #rrggbb colour picked by the Select below, and both labels' fore colours are
        ' taken from it.
        Dim hexColorBackModulo As String

        ' UCase makes the match case-insensitive. Each index must follow the key order in imgList,
        ' e.g. 8 is "misaNix.png".
        Select Case UCase(Glb_Modulo)
            Case "ENETCLIENTES"
                hexColorBackModulo = "#04a1d6"
                pbModulo.BackgroundImage = imgList.Images.Item(0)
            Case "ENETALMACEN"
                pbModulo.BackgroundImage = imgList.Images.Item(1)
                hexColorBackModulo = "#FF6C00"
            Case "ENETACTIVOSFIJOS"
                pbModulo.BackgroundImage = imgList.Images.Item(2)
                hexColorBackModulo = "#008C8C"
            Case "ENETCOMPRAS"
                pbModulo.BackgroundImage = imgList.Images.Item(3)
                hexColorBackModulo = "#400040"
            Case "ENETCONTABILIDAD"
                pbModulo.BackgroundImage = imgList.Images.Item(4)
                hexColorBackModulo = "#a81919"
            Case "ENETPUNTOVENTA"
                pbModulo.BackgroundImage = imgList.Images.Item(5)
                hexColorBackModulo = "#00008C"
            Case "ENETVENTAS"
                pbModulo.BackgroundImage = imgList.Images.Item(6)
                hexColorBackModulo = "#edd855"
                ' Only this case assigns hexColorForeModulo, which is declared outside this class,
                ' so every other case leaves its earlier value.
                hexColorForeModulo = "#8e6023"
            Case "ENETTESORERIA"
                pbModulo.BackgroundImage = imgList.Images.Item(7)
                hexColorBackModulo = "#366600"
            Case "MISANIX"
                pbModulo.BackgroundImage = imgList.Images.Item(8)
                hexColorBackModulo = "#336984"
            Case "ENETTALLER"
                pbModulo.BackgroundImage = imgList.Images.Item(9)
                hexColorBackModulo = "#c40f0f"
            Case "ENETREPORTESADMON"
                pbModulo.BackgroundImage = imgList.Images.Item(10)
                hexColorBackModulo = "#8C8C8C"
            Case "ENETSISTEMAS"
                pbModulo.BackgroundImage = imgList.Images.Item(11)
                hexColorBackModulo = "#1b3367"
            ' Uses the same colour as ENETSISTEMAS, so only the image tells these two modules
            ' apart.
            Case "ENETGOBERNADOR"
                pbModulo.BackgroundImage = imgList.Images.Item(12)
                hexColorBackModulo = "#1b3367"
        End Select

        ' FromHtml reads "#rrggbb" as hex pairs, so "#04a1d6" becomes R=4, G=161, B=214.
        lblVersion.ForeColor = System.Drawing.ColorTranslator.FromHtml(hexColorBackModulo)
        lblTitulo.ForeColor = System.Drawing.ColorTranslator.FromHtml(hexColorBackModulo)
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

    End Sub
End Class

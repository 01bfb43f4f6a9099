using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace com.savour.games {
  public partial class Conexiones : Form {
    private IContainer components = null;
    private MainMenu mainMenu1;
    private MenuItem mnuPartida;
    private MenuItem menuItem3;
    private MenuItem menuItem4;
    private MenuItem menuItem6;
    private MenuItem menuItem7;
    private MenuItem menuItem8;
    private MenuItem menuItem5;
    private MenuItem menuItem17;
    private MenuItem menuItem2;
    private MenuItem menuItem11;
    private MenuItem menuItem10;
    private MenuItem menuItem9;
    private MenuItem menuItem16;
    private MenuItem menuItem18;
    private MenuItem menuItem1;
    private MenuItem menuItem19;
    private Panel panel1;
    private PictureBox fondoPanelJuego;
    private Label labelTiempoE;
    private Label labelTextoTiempoE;
    private PictureBox pictureBoxReloj;
    private Label labelTiempo;
    private Label labelDificultad;
    private Label labelPuntos;
    private Label labelTextoPuntos;
    private Label labelBonus;
    private Label labelTextoBonus;
    private Label labelConfirmar;
    private TrackBar barraVolumen;
    private Label labelGAMEOVER;
    private PictureBox casillaActivaE;
    private PictureBox casillaActivaO;
    private PictureBox casillaActivaS;
    private PictureBox casillaActivaN;
    private PictureBox pictureBox88;
    private PictureBox pictureBox87;
    private PictureBox pictureBox86;
    private PictureBox pictureBox85;
    private PictureBox pictureBox84;
    private PictureBox pictureBox83;
    private PictureBox pictureBox82;
    private PictureBox pictureBox81;
    private PictureBox pictureBox80;
    private PictureBox pictureBox79;
    private PictureBox pictureBox78;
    private PictureBox pictureBox77;
    private PictureBox pictureBox76;
    private PictureBox pictureBox75;
    private PictureBox pictureBox74;
    private PictureBox pictureBox73;
    private PictureBox pictureBox72;
    private PictureBox pictureBox71;
    private PictureBox pictureBox70;
    private PictureBox pictureBox69;
    private PictureBox pictureBox68;
    private PictureBox pictureBox67;
    private PictureBox pictureBox66;
    private PictureBox pictureBox65;
    private PictureBox pictureBox64;
    private PictureBox pictureBox63;
    private PictureBox pictureBox62;
    private PictureBox pictureBox61;
    private PictureBox pictureBox60;
    private PictureBox pictureBox59;
    private PictureBox pictureBox58;
    private PictureBox pictureBox57;
    private PictureBox pictureBox56;
    private PictureBox pictureBox55;
    private PictureBox pictureBox54;
    private PictureBox pictureBox53;
    private PictureBox pictureBox52;
    private PictureBox pictureBox51;
    private PictureBox pictureBox50;
    private PictureBox pictureBox49;
    private PictureBox pictureBox48;
    private PictureBox pictureBox47;
    private PictureBox pictureBox46;
    private PictureBox pictureBox45;
    private PictureBox pictureBox44;
    private PictureBox pictureBox43;
    private PictureBox pictureBox42;
    private PictureBox pictureBox41;
    private PictureBox pictureBox40;
    private PictureBox pictureBox39;
    private PictureBox pictureBox38;
    private PictureBox pictureBox37;
    private PictureBox pictureBox36;
    private PictureBox pictureBox35;
    private PictureBox pictureBox34;
    private PictureBox pictureBox33;
    private PictureBox pictureBox32;
    private PictureBox pictureBox31;
    private PictureBox pictureBox30;
    private PictureBox pictureBox29;
    private PictureBox pictureBox28;
    private PictureBox pictureBox27;
    private PictureBox pictureBox26;
    private PictureBox pictureBox25;
    private PictureBox pictureBox24;
    private PictureBox pictureBox23;
    private PictureBox pictureBox22;
    private PictureBox pictureBox21;
    private PictureBox pictureBox20;
    private PictureBox pictureBox19;
    private PictureBox pictureBox18;
    private PictureBox pictureBox17;
    private PictureBox pictureBox16;
    private PictureBox pictureBox15;
    private PictureBox pictureBox14;
    private PictureBox pictureBox13;
    private PictureBox pictureBox12;
    private PictureBox pictureBox11;
    private PictureBox pictureBox10;
    private PictureBox pictureBox9;
    private PictureBox pictureBox4;
    private PictureBox pictureBox5;
    private PictureBox pictureBox6;
    private PictureBox pictureBox7;
    private PictureBox pictureBox8;
    private PictureBox pictureBox3;
    private PictureBox pictureBox2;
    private PictureBox pictureBox1;
    private Panel panelPuntuacion;
    private PictureBox fondoPanelPuntuacion;
    private TextBox txtEscribirHof;
    private Label labelEscribirHof;
    private Label labelMarcadorPulsar;
    private PictureBox pictureBotonMarcador;
    private Label labelpHOF10;
    private Label labelpHOF9;
    private Label labelpHOF8;
    private Label labelpHOF7;
    private Label labelpHOF6;
    private Label labelpHOF5;
    private Label labelpHOF4;
    private Label labelpHOF3;
    private Label labelpHOF2;
    private Label labelpHOF1;
    private Label labelHOF;
    private Label labelHOF11;
    private Label labelHOF10;
    private Label labelHOF9;
    private Label labelHOF8;
    private Label labelHOF7;
    private Label labelHOF6;
    private Label labelHOF5;
    private Label labelHOF4;
    private Label labelHOF3;
    private Label labelHOF2;
    private Label labelHOF1;
    private Label labelMarcadorPuntuacion;
    private Label labelMarcadorNivel;
    private Label labelMarcadorTiempo;
    private Label labelMarcadorBonus;
    private PictureBox fondoInicial;
    private ImageList imageList1;
    private ImageList imageListVerde;
    private ImageList imageListRojo;
    private ImageList imageListAmarillo;
    private ImageList imageListAzul;
    private ImageList imageListBlanco;
    private ImageList imageListNaranja;
    private ImageList imageListLila;
    private Panel panelEscogerIdioma;
    private PictureBox imagenBanderaIng;
    private PictureBox imagenBanderaEsp;
    private Label labelEscogerIdioma;
    private PictureBox fondoEscogerIdioma;
    private Panel panelGuardar;
    private PictureBox fondoGuardar;
    private PictureBox pictureGuardar1;
    private PictureBox pictureGuardar2;
    private PictureBox pictureGuardar3;
    private PictureBox pictureGuardar4;
    private PictureBox pictureGuardar5;
    private PictureBox botonCerrarGuardar;
    private ImageList imageListGuardar;
    private ImageList imageListBoton;
    private Panel panelAcercaDe;
    private PictureBox fondoPanelAcercaDe;
    private PictureBox botonCerrarAcercaDe;
    private PictureBox botonWebAcercaDe;
    private PictureBox fondoAcercaDeIng;

    #region Codigo autogenerado

    /// <summary>
    /// Controls added first draw on top; board is 11x8 21-pixel tiles.
    /// </summary>
    private void InitializeComponent() {
      ComponentResourceManager resources = new ComponentResourceManager(typeof(Conexiones));
      mainMenu1 = new MainMenu();
      mnuPartida = new MenuItem();
      menuItem3 = new MenuItem();
      menuItem4 = new MenuItem();
      menuItem6 = new MenuItem();
      menuItem7 = new MenuItem();
      menuItem8 = new MenuItem();
      menuItem5 = new MenuItem();
      menuItem17 = new MenuItem();
      menuItem2 = new MenuItem();
      menuItem11 = new MenuItem();
      menuItem10 = new MenuItem();
      menuItem9 = new MenuItem();
      menuItem16 = new MenuItem();
      menuItem18 = new MenuItem();
      menuItem1 = new MenuItem();
      menuItem19 = new MenuItem();
      panel1 = new Panel();
      fondoPanelJuego = new PictureBox();
      labelTiempoE = new Label();
      labelTextoTiempoE = new Label();
      pictureBoxReloj = new PictureBox();
      labelTiempo = new Label();
      labelDificultad = new Label();
      labelPuntos = new Label();
      labelTextoPuntos = new Label();
      labelBonus = new Label();
      labelTextoBonus = new Label();
      labelConfirmar = new Label();
      barraVolumen = new TrackBar();
      labelGAMEOVER = new Label();
      casillaActivaE = new PictureBox();
      casillaActivaO = new PictureBox();
      casillaActivaS = new PictureBox();
      casillaActivaN = new PictureBox();
      pictureBox88 = new PictureBox();
      pictureBox87 = new PictureBox();
      pictureBox86 = new PictureBox();
      pictureBox85 = new PictureBox();
      pictureBox84 = new PictureBox();
      pictureBox83 = new PictureBox();
      pictureBox82 = new PictureBox();
      pictureBox81 = new PictureBox();
      pictureBox80 = new PictureBox();
      pictureBox79 = new PictureBox();
      pictureBox78 = new PictureBox();
      pictureBox77 = new PictureBox();
      pictureBox76 = new PictureBox();
      pictureBox75 = new PictureBox();
      pictureBox74 = new PictureBox();
      pictureBox73 = new PictureBox();
      pictureBox72 = new PictureBox();
      pictureBox71 = new PictureBox();
      pictureBox70 = new PictureBox();
      pictureBox69 = new PictureBox();
      pictureBox68 = new PictureBox();
      pictureBox67 = new PictureBox();
      pictureBox66 = new PictureBox();
      pictureBox65 = new PictureBox();
      pictureBox64 = new PictureBox();
      pictureBox63 = new PictureBox();
      pictureBox62 = new PictureBox();
      pictureBox61 = new PictureBox();
      pictureBox60 = new PictureBox();
      pictureBox59 = new PictureBox();
      pictureBox58 = new PictureBox();
      pictureBox57 = new PictureBox();
      pictureBox56 = new PictureBox();
      pictureBox55 = new PictureBox();
      pictureBox54 = new PictureBox();
      pictureBox53 = new PictureBox();
      pictureBox52 = new PictureBox();
      pictureBox51 = new PictureBox();
      pictureBox50 = new PictureBox();
      pictureBox49 = new PictureBox();
      pictureBox48 = new PictureBox();
      pictureBox47 = new PictureBox();
      pictureBox46 = new PictureBox();
      pictureBox45 = new PictureBox();
      pictureBox44 = new PictureBox();
      pictureBox43 = new PictureBox();
      pictureBox42 = new PictureBox();
      pictureBox41 = new PictureBox();
      pictureBox40 = new PictureBox();
      pictureBox39 = new PictureBox();
      pictureBox38 = new PictureBox();
      pictureBox37 = new PictureBox();
      pictureBox36 = new PictureBox();
      pictureBox35 = new PictureBox();
      pictureBox34 = new PictureBox();
      pictureBox33 = new PictureBox();
      pictureBox32 = new PictureBox();
      pictureBox31 = new PictureBox();
      pictureBox30 = new PictureBox();
      pictureBox29 = new PictureBox();
      pictureBox28 = new PictureBox();
      pictureBox27 = new PictureBox();
      pictureBox26 = new PictureBox();
      pictureBox25 = new PictureBox();
      pictureBox24 = new PictureBox();
      pictureBox23 = new PictureBox();
      pictureBox22 = new PictureBox();
      pictureBox21 = new PictureBox();
      pictureBox20 = new PictureBox();
      pictureBox19 = new PictureBox();
      pictureBox18 = new PictureBox();
      pictureBox17 = new PictureBox();
      pictureBox16 = new PictureBox();
      pictureBox15 = new PictureBox();
      pictureBox14 = new PictureBox();
      pictureBox13 = new PictureBox();
      pictureBox12 = new PictureBox();
      pictureBox11 = new PictureBox();
      pictureBox10 = new PictureBox();
      pictureBox9 = new PictureBox();
      pictureBox4 = new PictureBox();
      pictureBox5 = new PictureBox();
      pictureBox6 = new PictureBox();
      pictureBox7 = new PictureBox();
      pictureBox8 = new PictureBox();
      pictureBox3 = new PictureBox();
      pictureBox2 = new PictureBox();
      pictureBox1 = new PictureBox();
      panelPuntuacion = new Panel();
      fondoPanelPuntuacion = new PictureBox();
      txtEscribirHof = new TextBox();
      labelEscribirHof = new Label();
      labelMarcadorPulsar = new Label();
      pictureBotonMarcador = new PictureBox();
      labelpHOF10 = new Label();
      labelpHOF9 = new Label();
      labelpHOF8 = new Label();
      labelpHOF7 = new Label();
      labelpHOF6 = new Label();
      labelpHOF5 = new Label();
      labelpHOF4 = new Label();
      labelpHOF3 = new Label();
      labelpHOF2 = new Label();
      labelpHOF1 = new Label();
      labelHOF = new Label();
      labelHOF11 = new Label();
      labelHOF10 = new Label();
      labelHOF9 = new Label();
      labelHOF8 = new Label();
      labelHOF7 = new Label();
      labelHOF6 = new Label();
      labelHOF5 = new Label();
      labelHOF4 = new Label();
      labelHOF3 = new Label();
      labelHOF2 = new Label();
      labelHOF1 = new Label();
      labelMarcadorPuntuacion = new Label();
      labelMarcadorNivel = new Label();
      labelMarcadorTiempo = new Label();
      labelMarcadorBonus = new Label();
      fondoInicial = new PictureBox();
      imageList1 = new ImageList();
      imageListVerde = new ImageList();
      imageListRojo = new ImageList();
      imageListAmarillo = new ImageList();
      imageListAzul = new ImageList();
      imageListBlanco = new ImageList();
      imageListNaranja = new ImageList();
      imageListLila = new ImageList();
      panelEscogerIdioma = new Panel();
      imagenBanderaIng = new PictureBox();
      imagenBanderaEsp = new PictureBox();
      labelEscogerIdioma = new Label();
      fondoEscogerIdioma = new PictureBox();
      panelGuardar = new Panel();
      fondoGuardar = new PictureBox();
      pictureGuardar1 = new PictureBox();
      pictureGuardar2 = new PictureBox();
      pictureGuardar3 = new PictureBox();
      pictureGuardar4 = new PictureBox();
      pictureGuardar5 = new PictureBox();
      botonCerrarGuardar = new PictureBox();
      imageListGuardar = new ImageList();
      imageListBoton = new ImageList();
      panelAcercaDe = new Panel();
      fondoPanelAcercaDe = new PictureBox();
      botonCerrarAcercaDe = new PictureBox();
      botonWebAcercaDe = new PictureBox();
      fondoAcercaDeIng = new PictureBox();
      panel1.SuspendLayout();
      panelPuntuacion.SuspendLayout();
      panelEscogerIdioma.SuspendLayout();
      panelGuardar.SuspendLayout();
      panelAcercaDe.SuspendLayout();
      SuspendLayout();
      // 
      // mainMenu1
      // 
      mainMenu1.MenuItems.Add(mnuPartida);
      mainMenu1.MenuItems.Add(menuItem18);
      // 
      // mnuPartida
      // 
      mnuPartida.MenuItems.Add(menuItem3);
      mnuPartida.MenuItems.Add(menuItem17);
      mnuPartida.MenuItems.Add(menuItem16);
      mnuPartida.Text = "Partida";
      // 
      // menuItem3
      // 
      menuItem3.Enabled = false;
      menuItem3.MenuItems.Add(menuItem4);
      menuItem3.MenuItems.Add(menuItem6);
      menuItem3.MenuItems.Add(menuItem7);
      menuItem3.MenuItems.Add(menuItem8);
      menuItem3.MenuItems.Add(menuItem5);
      menuItem3.Text = "&Practicar";
      // 
      // menuItem4
      // 
      menuItem4.Text = "&Principiante";
      menuItem4.Click += new EventHandler(MenuPracticarPrincipiante);
      // 
      // menuItem6
      // 
      menuItem6.Text = "&Pensador";
      menuItem6.Click += new EventHandler(MenuPracticarPensador);
      // 
      // menuItem7
      // 
      menuItem7.Text = "&Cerebro";
      menuItem7.Click += new EventHandler(MenuPracticarCerebro);
      // 
      // menuItem8
      // 
      menuItem8.Text = "&Maestro";
      menuItem8.Click += new EventHandler(MenuPracticarMaestro);
      // 
      // menuItem5
      // 
      menuItem5.Text = "&Genio";
      menuItem5.Click += new EventHandler(MenuPracticarGenio);
      // 
      // menuItem17
      // 
      menuItem17.Enabled = false;
      menuItem17.MenuItems.Add(menuItem2);
      menuItem17.MenuItems.Add(menuItem11);
      menuItem17.MenuItems.Add(menuItem10);
      menuItem17.MenuItems.Add(menuItem9);
      menuItem17.Text = "&Desafio";
      // 
      // menuItem2
      // 
      menuItem2.Text = "&Nuevo";
      menuItem2.Click += new EventHandler(MenuDesafio);
      // 
      // menuItem11
      // 
      menuItem11.Text = "&Cargar";
      menuItem11.Click += new EventHandler(MenuCargarPartida);
      // 
      // menuItem10
      // 
      menuItem10.Enabled = false;
      menuItem10.Text = "&Guardar";
      menuItem10.Click += new EventHandler(MenuGuardarPartida);
      // 
      // menuItem9
      // 
      menuItem9.Text = "&Salon de la Fama";
      menuItem9.Click += new EventHandler(MenuHOF);
      // 
      // menuItem16
      // 
      menuItem16.Text = "&Salir";
      menuItem16.Click += new EventHandler(MenuCerrarAplicacion);
      // 
      // menuItem18
      // 
      menuItem18.Enabled = false;
      menuItem18.MenuItems.Add(menuItem1);
      menuItem18.MenuItems.Add(menuItem19);
      menuItem18.Text = "Ayuda";
      // 
      // menuItem1
      // 
      menuItem1.Text = "Como jugar";
      menuItem1.Click += new EventHandler(MenuComoJugar);
      // 
      // menuItem19
      // 
      menuItem19.Text = "Acerca de";
      menuItem19.Click += new EventHandler(MenuAcercaDe);
      // 
      // panel1
      // 
      panel1.BackColor = Color.DarkSeaGreen;
      panel1.Controls.Add(fondoPanelJuego);
      panel1.Controls.Add(labelTiempoE);
      panel1.Controls.Add(labelTextoTiempoE);
      panel1.Controls.Add(pictureBoxReloj);
      panel1.Controls.Add(labelTiempo);
      panel1.Controls.Add(labelDificultad);
      panel1.Controls.Add(labelPuntos);
      panel1.Controls.Add(labelTextoPuntos);
      panel1.Controls.Add(labelBonus);
      panel1.Controls.Add(labelTextoBonus);
      panel1.Controls.Add(labelConfirmar);
      panel1.Controls.Add(barraVolumen);
      panel1.Controls.Add(labelGAMEOVER);
      panel1.Controls.Add(casillaActivaE);
      panel1.Controls.Add(casillaActivaO);
      panel1.Controls.Add(casillaActivaS);
      panel1.Controls.Add(casillaActivaN);
      panel1.Controls.Add(pictureBox88);
      panel1.Controls.Add(pictureBox87);
      panel1.Controls.Add(pictureBox86);
      panel1.Controls.Add(pictureBox85);
      panel1.Controls.Add(pictureBox84);
      panel1.Controls.Add(pictureBox83);
      panel1.Controls.Add(pictureBox82);
      panel1.Controls.Add(pictureBox81);
      panel1.Controls.Add(pictureBox80);
      panel1.Controls.Add(pictureBox79);
      panel1.Controls.Add(pictureBox78);
      panel1.Controls.Add(pictureBox77);
      panel1.Controls.Add(pictureBox76);
      panel1.Controls.Add(pictureBox75);
      panel1.Controls.Add(pictureBox74);
      panel1.Controls.Add(pictureBox73);
      panel1.Controls.Add(pictureBox72);
      panel1.Controls.Add(pictureBox71);
      panel1.Controls.Add(pictureBox70);
      panel1.Controls.Add(pictureBox69);
      panel1.Controls.Add(pictureBox68);
      panel1.Controls.Add(pictureBox67);
      panel1.Controls.Add(pictureBox66);
      panel1.Controls.Add(pictureBox65);
      panel1.Controls.Add(pictureBox64);
      panel1.Controls.Add(pictureBox63);
      panel1.Controls.Add(pictureBox62);
      panel1.Controls.Add(pictureBox61);
      panel1.Controls.Add(pictureBox60);
      panel1.Controls.Add(pictureBox59);
      panel1.Controls.Add(pictureBox58);
      panel1.Controls.Add(pictureBox57);
      panel1.Controls.Add(pictureBox56);
      panel1.Controls.Add(pictureBox55);
      panel1.Controls.Add(pictureBox54);
      panel1.Controls.Add(pictureBox53);
      panel1.Controls.Add(pictureBox52);
      panel1.Controls.Add(pictureBox51);
      panel1.Controls.Add(pictureBox50);
      panel1.Controls.Add(pictureBox49);
      panel1.Controls.Add(pictureBox48);
      panel1.Controls.Add(pictureBox47);
      panel1.Controls.Add(pictureBox46);
      panel1.Controls.Add(pictureBox45);
      panel1.Controls.Add(pictureBox44);
      panel1.Controls.Add(pictureBox43);
      panel1.Controls.Add(pictureBox42);
      panel1.Controls.Add(pictureBox41);
      panel1.Controls.Add(pictureBox40);
      panel1.Controls.Add(pictureBox39);
      panel1.Controls.Add(pictureBox38);
      panel1.Controls.Add(pictureBox37);
      panel1.Controls.Add(pictureBox36);
      panel1.Controls.Add(pictureBox35);
      panel1.Controls.Add(pictureBox34);
      panel1.Controls.Add(pictureBox33);
      panel1.Controls.Add(pictureBox32);
      panel1.Controls.Add(pictureBox31);
      panel1.Controls.Add(pictureBox30);
      panel1.Controls.Add(pictureBox29);
      panel1.Controls.Add(pictureBox28);
      panel1.Controls.Add(pictureBox27);
      panel1.Controls.Add(pictureBox26);
      panel1.Controls.Add(pictureBox25);
      panel1.Controls.Add(pictureBox24);
      panel1.Controls.Add(pictureBox23);
      panel1.Controls.Add(pictureBox22);
      panel1.Controls.Add(pictureBox21);
      panel1.Controls.Add(pictureBox20);
      panel1.Controls.Add(pictureBox19);
      panel1.Controls.Add(pictureBox18);
      panel1.Controls.Add(pictureBox17);
      panel1.Controls.Add(pictureBox16);
      panel1.Controls.Add(pictureBox15);
      panel1.Controls.Add(pictureBox14);
      panel1.Controls.Add(pictureBox13);
      panel1.Controls.Add(pictureBox12);
      panel1.Controls.Add(pictureBox11);
      panel1.Controls.Add(pictureBox10);
      panel1.Controls.Add(pictureBox9);
      panel1.Controls.Add(pictureBox4);
      panel1.Controls.Add(pictureBox5);
      panel1.Controls.Add(pictureBox6);
      panel1.Controls.Add(pictureBox7);
      panel1.Controls.Add(pictureBox8);
      panel1.Controls.Add(pictureBox3);
      panel1.Controls.Add(pictureBox2);
      panel1.Controls.Add(pictureBox1);
      panel1.Location = new Point(0, 0);
      panel1.Name = "panel1";
      panel1.Size = new Size(240, 268);
      panel1.GotFocus += new EventHandler(panel1_GotFocus);
      // 
      // fondoPanelJuego
      // 
      fondoPanelJuego.Image = (Image)resources.GetObject("fondoPanelJuego.Image");
      fondoPanelJuego.Location = new Point(0, 0);
      fondoPanelJuego.Name = "fondoPanelJuego";
      fondoPanelJuego.Size = new Size(240, 268);
      // 
      // labelTiempoE
      // 
      labelTiempoE.Font = new Font("Tahoma", 8F, FontStyle.Bold);
      labelTiempoE.ForeColor = SystemColors.Info;
      labelTiempoE.Location = new Point(210, 240);
      labelTiempoE.Name = "labelTiempoE";
      labelTiempoE.Size = new Size(50, 20);
      // 
      // labelTextoTiempoE
      // 
      labelTextoTiempoE.Font = new Font("Tahoma", 8F, FontStyle.Bold);
      labelTextoTiempoE.Location = new Point(130, 240);
      labelTextoTiempoE.Name = "labelTextoTiempoE";
      labelTextoTiempoE.Size = new Size(110, 20);
      labelTextoTiempoE.Text = "Tiempo Extra: ";
      // 
      // pictureBoxReloj
      // 
      pictureBoxReloj.Image =
          (Image)resources.GetObject("pictureBoxReloj.Image");
      pictureBoxReloj.Location = new Point(173, 10);
      pictureBoxReloj.Name = "pictureBoxReloj";
      pictureBoxReloj.Size = new Size(17, 20);
      pictureBoxReloj.SizeMode = PictureBoxSizeMode.CenterImage;
      // 
      // labelTiempo
      // 
      labelTiempo.Font = new Font("Tahoma", 10F, FontStyle.Bold);
      labelTiempo.Location = new Point(200, 12);
      labelTiempo.Name = "labelTiempo";
      labelTiempo.Size = new Size(62, 20);
      labelTiempo.Text = "0";
      // 
      // labelDificultad
      // 
      labelDificultad.Font = new Font("Tahoma", 8F, FontStyle.Bold);
      labelDificultad.ForeColor = SystemColors.Info;
      labelDificultad.Location = new Point(12, 240);
      labelDificultad.Name = "labelDificultad";
      labelDificultad.Size = new Size(102, 20);
      labelDificultad.Text = "          ";
      // 
      // labelPuntos
      // 
      labelPuntos.Font = new Font("Tahoma", 8F, FontStyle.Bold);
      labelPuntos.ForeColor = SystemColors.Info;
      labelPuntos.Location = new Point(57, 3);
      labelPuntos.Name = "labelPuntos";
      labelPuntos.Size = new Size(70, 12);
      // 
      // labelTextoPuntos
      // 
      labelTextoPuntos.Font = new Font("Tahoma", 8F, FontStyle.Bold);
      labelTextoPuntos.Location = new Point(12, 3);
      labelTextoPuntos.Name = "labelTextoPuntos";
      labelTextoPuntos.Size = new Size(50, 12);
      labelTextoPuntos.Text = "Puntos:";
      // 
      // labelBonus
      // 
      labelBonus.Font = new Font("Tahoma", 8F, FontStyle.Bold);
      labelBonus.ForeColor = SystemColors.Info;
      labelBonus.Location = new Point(52, 16);
      labelBonus.Name = "labelBonus";
      labelBonus.Size = new Size(70, 12);
      // 
      // labelTextoBonus
      // 
      labelTextoBonus.Font = new Font("Tahoma", 8F, FontStyle.Bold);
      labelTextoBonus.Location = new Point(12, 16);
      labelTextoBonus.Name = "labelTextoBonus";
      labelTextoBonus.Size = new Size(50, 12);
      labelTextoBonus.Text = "Bonus: ";
      // 
      // labelConfirmar
      // 
      labelConfirmar.Font = new Font("Arial", 11F, FontStyle.Bold);
      labelConfirmar.ForeColor = SystemColors.Info;
      labelConfirmar.Location = new Point(70, 220);
      labelConfirmar.Name = "labelConfirmar";
      labelConfirmar.Size = new Size(110, 24);
      // 
      // barraVolumen
      // 
      barraVolumen.Enabled = false;
      barraVolumen.Location = new Point(196, 48);
      barraVolumen.Name = "barraVolumen";
      barraVolumen.Orientation = Orientation.Vertical;
      barraVolumen.Size = new Size(41, 77);
      barraVolumen.TabIndex = 8;
      barraVolumen.Visible = false;
      // 
      // labelGAMEOVER
      // 
      labelGAMEOVER.BackColor = Color.DarkSeaGreen;
      labelGAMEOVER.Font = new Font("Tahoma", 16F, FontStyle.Bold);
      labelGAMEOVER.ForeColor = Color.GhostWhite;
      labelGAMEOVER.Location = new Point(0, 0);
      labelGAMEOVER.Name = "labelGAMEOVER";
      labelGAMEOVER.Size = new Size(240, 38);
      labelGAMEOVER.Text = "¡ GAME OVER !";
      labelGAMEOVER.TextAlign = ContentAlignment.TopCenter;
      // 
      // casillaActivaE
      // 
      casillaActivaE.Image =
          (Image)resources.GetObject("casillaActivaE.Image");
      casillaActivaE.Location = new Point(19, 1);
      casillaActivaE.Name = "casillaActivaE";
      casillaActivaE.Size = new Size(3, 21);
      casillaActivaE.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // casillaActivaO
      // 
      casillaActivaO.Image =
          (Image)resources.GetObject("casillaActivaO.Image");
      casillaActivaO.Location = new Point(1, 1);
      casillaActivaO.Name = "casillaActivaO";
      casillaActivaO.Size = new Size(3, 21);
      casillaActivaO.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // casillaActivaS
      // 
      casillaActivaS.Image =
          (Image)resources.GetObject("casillaActivaS.Image");
      casillaActivaS.Location = new Point(1, 19);
      casillaActivaS.Name = "casillaActivaS";
      casillaActivaS.Size = new Size(21, 3);
      casillaActivaS.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // casillaActivaN
      // 
      casillaActivaN.Image =
          (Image)resources.GetObject("casillaActivaN.Image");
      casillaActivaN.Location = new Point(1, 1);
      casillaActivaN.Name = "casillaActivaN";
      casillaActivaN.Size = new Size(21, 3);
      casillaActivaN.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox88
      // 
      pictureBox88.Image =
          (Image)resources.GetObject("pictureBox88.Image");
      pictureBox88.Location = new Point(214, 191);
      pictureBox88.Name = "pictureBox88";
      pictureBox88.Size = new Size(21, 21);
      pictureBox88.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox87
      // 
      pictureBox87.Image =
          (Image)resources.GetObject("pictureBox87.Image");
      pictureBox87.Location = new Point(214, 170);
      pictureBox87.Name = "pictureBox87";
      pictureBox87.Size = new Size(21, 21);
      pictureBox87.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox86
      // 
      pictureBox86.Image =
          (Image)resources.GetObject("pictureBox86.Image");
      pictureBox86.Location = new Point(214, 149);
      pictureBox86.Name = "pictureBox86";
      pictureBox86.Size = new Size(21, 21);
      pictureBox86.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox85
      // 
      pictureBox85.Image =
          (Image)resources.GetObject("pictureBox85.Image");
      pictureBox85.Location = new Point(214, 128);
      pictureBox85.Name = "pictureBox85";
      pictureBox85.Size = new Size(21, 21);
      pictureBox85.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox84
      // 
      pictureBox84.Image =
          (Image)resources.GetObject("pictureBox84.Image");
      pictureBox84.Location = new Point(214, 107);
      pictureBox84.Name = "pictureBox84";
      pictureBox84.Size = new Size(21, 21);
      pictureBox84.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox83
      // 
      pictureBox83.Image =
          (Image)resources.GetObject("pictureBox83.Image");
      pictureBox83.Location = new Point(214, 86);
      pictureBox83.Name = "pictureBox83";
      pictureBox83.Size = new Size(21, 21);
      pictureBox83.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox82
      // 
      pictureBox82.Image =
          (Image)resources.GetObject("pictureBox82.Image");
      pictureBox82.Location = new Point(214, 65);
      pictureBox82.Name = "pictureBox82";
      pictureBox82.Size = new Size(21, 21);
      pictureBox82.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox81
      // 
      pictureBox81.Image =
          (Image)resources.GetObject("pictureBox81.Image");
      pictureBox81.Location = new Point(214, 44);
      pictureBox81.Name = "pictureBox81";
      pictureBox81.Size = new Size(21, 21);
      pictureBox81.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox80
      // 
      pictureBox80.Image =
          (Image)resources.GetObject("pictureBox80.Image");
      pictureBox80.Location = new Point(193, 191);
      pictureBox80.Name = "pictureBox80";
      pictureBox80.Size = new Size(21, 21);
      pictureBox80.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox79
      // 
      pictureBox79.Image =
          (Image)resources.GetObject("pictureBox79.Image");
      pictureBox79.Location = new Point(193, 170);
      pictureBox79.Name = "pictureBox79";
      pictureBox79.Size = new Size(21, 21);
      pictureBox79.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox78
      // 
      pictureBox78.Image =
          (Image)resources.GetObject("pictureBox78.Image");
      pictureBox78.Location = new Point(193, 149);
      pictureBox78.Name = "pictureBox78";
      pictureBox78.Size = new Size(21, 21);
      pictureBox78.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox77
      // 
      pictureBox77.Image =
          (Image)resources.GetObject("pictureBox77.Image");
      pictureBox77.Location = new Point(193, 128);
      pictureBox77.Name = "pictureBox77";
      pictureBox77.Size = new Size(21, 21);
      pictureBox77.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox76
      // 
      pictureBox76.Image =
          (Image)resources.GetObject("pictureBox76.Image");
      pictureBox76.Location = new Point(193, 107);
      pictureBox76.Name = "pictureBox76";
      pictureBox76.Size = new Size(21, 21);
      pictureBox76.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox75
      // 
      pictureBox75.Image =
          (Image)resources.GetObject("pictureBox75.Image");
      pictureBox75.Location = new Point(193, 86);
      pictureBox75.Name = "pictureBox75";
      pictureBox75.Size = new Size(21, 21);
      pictureBox75.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox74
      // 
      pictureBox74.Image =
          (Image)resources.GetObject("pictureBox74.Image");
      pictureBox74.Location = new Point(193, 65);
      pictureBox74.Name = "pictureBox74";
      pictureBox74.Size = new Size(21, 21);
      pictureBox74.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox73
      // 
      pictureBox73.Image =
          (Image)resources.GetObject("pictureBox73.Image");
      pictureBox73.Location = new Point(193, 44);
      pictureBox73.Name = "pictureBox73";
      pictureBox73.Size = new Size(21, 21);
      pictureBox73.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox72
      // 
      pictureBox72.Image =
          (Image)resources.GetObject("pictureBox72.Image");
      pictureBox72.Location = new Point(172, 191);
      pictureBox72.Name = "pictureBox72";
      pictureBox72.Size = new Size(21, 21);
      pictureBox72.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox71
      // 
      pictureBox71.Image =
          (Image)resources.GetObject("pictureBox71.Image");
      pictureBox71.Location = new Point(172, 170);
      pictureBox71.Name = "pictureBox71";
      pictureBox71.Size = new Size(21, 21);
      pictureBox71.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox70
      // 
      pictureBox70.Image =
          (Image)resources.GetObject("pictureBox70.Image");
      pictureBox70.Location = new Point(172, 149);
      pictureBox70.Name = "pictureBox70";
      pictureBox70.Size = new Size(21, 21);
      pictureBox70.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox69
      // 
      pictureBox69.Image =
          (Image)resources.GetObject("pictureBox69.Image");
      pictureBox69.Location = new Point(172, 128);
      pictureBox69.Name = "pictureBox69";
      pictureBox69.Size = new Size(21, 21);
      pictureBox69.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox68
      // 
      pictureBox68.Image =
          (Image)resources.GetObject("pictureBox68.Image");
      pictureBox68.Location = new Point(172, 107);
      pictureBox68.Name = "pictureBox68";
      pictureBox68.Size = new Size(21, 21);
      pictureBox68.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox67
      // 
      pictureBox67.Image =
          (Image)resources.GetObject("pictureBox67.Image");
      pictureBox67.Location = new Point(172, 86);
      pictureBox67.Name = "pictureBox67";
      pictureBox67.Size = new Size(21, 21);
      pictureBox67.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox66
      // 
      pictureBox66.Image =
          (Image)resources.GetObject("pictureBox66.Image");
      pictureBox66.Location = new Point(172, 65);
      pictureBox66.Name = "pictureBox66";
      pictureBox66.Size = new Size(21, 21);
      pictureBox66.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox65
      // 
      pictureBox65.Image =
          (Image)resources.GetObject("pictureBox65.Image");
      pictureBox65.Location = new Point(172, 44);
      pictureBox65.Name = "pictureBox65";
      pictureBox65.Size = new Size(21, 21);
      pictureBox65.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox64
      // 
      pictureBox64.Image =
          (Image)resources.GetObject("pictureBox64.Image");
      pictureBox64.Location = new Point(151, 191);
      pictureBox64.Name = "pictureBox64";
      pictureBox64.Size = new Size(21, 21);
      pictureBox64.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox63
      // 
      pictureBox63.Image =
          (Image)resources.GetObject("pictureBox63.Image");
      pictureBox63.Location = new Point(151, 170);
      pictureBox63.Name = "pictureBox63";
      pictureBox63.Size = new Size(21, 21);
      pictureBox63.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox62
      // 
      pictureBox62.Image =
          (Image)resources.GetObject("pictureBox62.Image");
      pictureBox62.Location = new Point(151, 149);
      pictureBox62.Name = "pictureBox62";
      pictureBox62.Size = new Size(21, 21);
      pictureBox62.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox61
      // 
      pictureBox61.Image =
          (Image)resources.GetObject("pictureBox61.Image");
      pictureBox61.Location = new Point(151, 128);
      pictureBox61.Name = "pictureBox61";
      pictureBox61.Size = new Size(21, 21);
      pictureBox61.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox60
      // 
      pictureBox60.Image =
          (Image)resources.GetObject("pictureBox60.Image");
      pictureBox60.Location = new Point(151, 107);
      pictureBox60.Name = "pictureBox60";
      pictureBox60.Size = new Size(21, 21);
      pictureBox60.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox59
      // 
      pictureBox59.Image =
          (Image)resources.GetObject("pictureBox59.Image");
      pictureBox59.Location = new Point(151, 86);
      pictureBox59.Name = "pictureBox59";
      pictureBox59.Size = new Size(21, 21);
      pictureBox59.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox58
      // 
      pictureBox58.Image =
          (Image)resources.GetObject("pictureBox58.Image");
      pictureBox58.Location = new Point(151, 65);
      pictureBox58.Name = "pictureBox58";
      pictureBox58.Size = new Size(21, 21);
      pictureBox58.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox57
      // 
      pictureBox57.Image =
          (Image)resources.GetObject("pictureBox57.Image");
      pictureBox57.Location = new Point(151, 44);
      pictureBox57.Name = "pictureBox57";
      pictureBox57.Size = new Size(21, 21);
      pictureBox57.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox56
      // 
      pictureBox56.Image =
          (Image)resources.GetObject("pictureBox56.Image");
      pictureBox56.Location = new Point(130, 191);
      pictureBox56.Name = "pictureBox56";
      pictureBox56.Size = new Size(21, 21);
      pictureBox56.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox55
      // 
      pictureBox55.Image =
          (Image)resources.GetObject("pictureBox55.Image");
      pictureBox55.Location = new Point(130, 170);
      pictureBox55.Name = "pictureBox55";
      pictureBox55.Size = new Size(21, 21);
      pictureBox55.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox54
      // 
      pictureBox54.Image =
          (Image)resources.GetObject("pictureBox54.Image");
      pictureBox54.Location = new Point(130, 149);
      pictureBox54.Name = "pictureBox54";
      pictureBox54.Size = new Size(21, 21);
      pictureBox54.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox53
      // 
      pictureBox53.Image =
          (Image)resources.GetObject("pictureBox53.Image");
      pictureBox53.Location = new Point(130, 128);
      pictureBox53.Name = "pictureBox53";
      pictureBox53.Size = new Size(21, 21);
      pictureBox53.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox52
      // 
      pictureBox52.Image =
          (Image)resources.GetObject("pictureBox52.Image");
      pictureBox52.Location = new Point(130, 107);
      pictureBox52.Name = "pictureBox52";
      pictureBox52.Size = new Size(21, 21);
      pictureBox52.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox51
      // 
      pictureBox51.Image =
          (Image)resources.GetObject("pictureBox51.Image");
      pictureBox51.Location = new Point(130, 86);
      pictureBox51.Name = "pictureBox51";
      pictureBox51.Size = new Size(21, 21);
      pictureBox51.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox50
      // 
      pictureBox50.Image =
          (Image)resources.GetObject("pictureBox50.Image");
      pictureBox50.Location = new Point(130, 65);
      pictureBox50.Name = "pictureBox50";
      pictureBox50.Size = new Size(21, 21);
      pictureBox50.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox49
      // 
      pictureBox49.Image =
          (Image)resources.GetObject("pictureBox49.Image");
      pictureBox49.Location = new Point(130, 44);
      pictureBox49.Name = "pictureBox49";
      pictureBox49.Size = new Size(21, 21);
      pictureBox49.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox48
      // 
      pictureBox48.Image =
          (Image)resources.GetObject("pictureBox48.Image");
      pictureBox48.Location = new Point(109, 191);
      pictureBox48.Name = "pictureBox48";
      pictureBox48.Size = new Size(21, 21);
      pictureBox48.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox47
      // 
      pictureBox47.Image =
          (Image)resources.GetObject("pictureBox47.Image");
      pictureBox47.Location = new Point(109, 170);
      pictureBox47.Name = "pictureBox47";
      pictureBox47.Size = new Size(21, 21);
      pictureBox47.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox46
      // 
      pictureBox46.Image =
          (Image)resources.GetObject("pictureBox46.Image");
      pictureBox46.Location = new Point(109, 149);
      pictureBox46.Name = "pictureBox46";
      pictureBox46.Size = new Size(21, 21);
      pictureBox46.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox45
      // 
      pictureBox45.Image =
          (Image)resources.GetObject("pictureBox45.Image");
      pictureBox45.Location = new Point(109, 128);
      pictureBox45.Name = "pictureBox45";
      pictureBox45.Size = new Size(21, 21);
      pictureBox45.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox44
      // 
      pictureBox44.Image =
          (Image)resources.GetObject("pictureBox44.Image");
      pictureBox44.Location = new Point(109, 107);
      pictureBox44.Name = "pictureBox44";
      pictureBox44.Size = new Size(21, 21);
      pictureBox44.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox43
      // 
      pictureBox43.Image =
          (Image)resources.GetObject("pictureBox43.Image");
      pictureBox43.Location = new Point(109, 86);
      pictureBox43.Name = "pictureBox43";
      pictureBox43.Size = new Size(21, 21);
      pictureBox43.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox42
      // 
      pictureBox42.Image =
          (Image)resources.GetObject("pictureBox42.Image");
      pictureBox42.Location = new Point(109, 65);
      pictureBox42.Name = "pictureBox42";
      pictureBox42.Size = new Size(21, 21);
      pictureBox42.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox41
      // 
      pictureBox41.Image =
          (Image)resources.GetObject("pictureBox41.Image");
      pictureBox41.Location = new Point(109, 44);
      pictureBox41.Name = "pictureBox41";
      pictureBox41.Size = new Size(21, 21);
      pictureBox41.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox40
      // 
      pictureBox40.Image =
          (Image)resources.GetObject("pictureBox40.Image");
      pictureBox40.Location = new Point(88, 191);
      pictureBox40.Name = "pictureBox40";
      pictureBox40.Size = new Size(21, 21);
      pictureBox40.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox39
      // 
      pictureBox39.Image =
          (Image)resources.GetObject("pictureBox39.Image");
      pictureBox39.Location = new Point(88, 170);
      pictureBox39.Name = "pictureBox39";
      pictureBox39.Size = new Size(21, 21);
      pictureBox39.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox38
      // 
      pictureBox38.Image =
          (Image)resources.GetObject("pictureBox38.Image");
      pictureBox38.Location = new Point(88, 149);
      pictureBox38.Name = "pictureBox38";
      pictureBox38.Size = new Size(21, 21);
      pictureBox38.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox37
      // 
      pictureBox37.Image =
          (Image)resources.GetObject("pictureBox37.Image");
      pictureBox37.Location = new Point(88, 128);
      pictureBox37.Name = "pictureBox37";
      pictureBox37.Size = new Size(21, 21);
      pictureBox37.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox36
      // 
      pictureBox36.Image =
          (Image)resources.GetObject("pictureBox36.Image");
      pictureBox36.Location = new Point(88, 107);
      pictureBox36.Name = "pictureBox36";
      pictureBox36.Size = new Size(21, 21);
      pictureBox36.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox35
      // 
      pictureBox35.Image =
          (Image)resources.GetObject("pictureBox35.Image");
      pictureBox35.Location = new Point(88, 86);
      pictureBox35.Name = "pictureBox35";
      pictureBox35.Size = new Size(21, 21);
      pictureBox35.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox34
      // 
      pictureBox34.Image =
          (Image)resources.GetObject("pictureBox34.Image");
      pictureBox34.Location = new Point(88, 65);
      pictureBox34.Name = "pictureBox34";
      pictureBox34.Size = new Size(21, 21);
      pictureBox34.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox33
      // 
      pictureBox33.Image =
          (Image)resources.GetObject("pictureBox33.Image");
      pictureBox33.Location = new Point(88, 44);
      pictureBox33.Name = "pictureBox33";
      pictureBox33.Size = new Size(21, 21);
      pictureBox33.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox32
      // 
      pictureBox32.Image =
          (Image)resources.GetObject("pictureBox32.Image");
      pictureBox32.Location = new Point(67, 191);
      pictureBox32.Name = "pictureBox32";
      pictureBox32.Size = new Size(21, 21);
      pictureBox32.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox31
      // 
      pictureBox31.Image =
          (Image)resources.GetObject("pictureBox31.Image");
      pictureBox31.Location = new Point(67, 170);
      pictureBox31.Name = "pictureBox31";
      pictureBox31.Size = new Size(21, 21);
      pictureBox31.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox30
      // 
      pictureBox30.Image =
          (Image)resources.GetObject("pictureBox30.Image");
      pictureBox30.Location = new Point(67, 149);
      pictureBox30.Name = "pictureBox30";
      pictureBox30.Size = new Size(21, 21);
      pictureBox30.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox29
      // 
      pictureBox29.Image =
          (Image)resources.GetObject("pictureBox29.Image");
      pictureBox29.Location = new Point(67, 128);
      pictureBox29.Name = "pictureBox29";
      pictureBox29.Size = new Size(21, 21);
      pictureBox29.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox28
      // 
      pictureBox28.Image =
          (Image)resources.GetObject("pictureBox28.Image");
      pictureBox28.Location = new Point(67, 107);
      pictureBox28.Name = "pictureBox28";
      pictureBox28.Size = new Size(21, 21);
      pictureBox28.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox27
      // 
      pictureBox27.Image =
          (Image)resources.GetObject("pictureBox27.Image");
      pictureBox27.Location = new Point(67, 86);
      pictureBox27.Name = "pictureBox27";
      pictureBox27.Size = new Size(21, 21);
      pictureBox27.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox26
      // 
      pictureBox26.Image =
          (Image)resources.GetObject("pictureBox26.Image");
      pictureBox26.Location = new Point(67, 65);
      pictureBox26.Name = "pictureBox26";
      pictureBox26.Size = new Size(21, 21);
      pictureBox26.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox25
      // 
      pictureBox25.Image =
          (Image)resources.GetObject("pictureBox25.Image");
      pictureBox25.Location = new Point(67, 44);
      pictureBox25.Name = "pictureBox25";
      pictureBox25.Size = new Size(21, 21);
      pictureBox25.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox24
      // 
      pictureBox24.Image =
          (Image)resources.GetObject("pictureBox24.Image");
      pictureBox24.Location = new Point(46, 191);
      pictureBox24.Name = "pictureBox24";
      pictureBox24.Size = new Size(21, 21);
      pictureBox24.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox23
      // 
      pictureBox23.Image =
          (Image)resources.GetObject("pictureBox23.Image");
      pictureBox23.Location = new Point(46, 170);
      pictureBox23.Name = "pictureBox23";
      pictureBox23.Size = new Size(21, 21);
      pictureBox23.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox22
      // 
      pictureBox22.Image =
          (Image)resources.GetObject("pictureBox22.Image");
      pictureBox22.Location = new Point(46, 149);
      pictureBox22.Name = "pictureBox22";
      pictureBox22.Size = new Size(21, 21);
      pictureBox22.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox21
      // 
      pictureBox21.Image =
          (Image)resources.GetObject("pictureBox21.Image");
      pictureBox21.Location = new Point(46, 128);
      pictureBox21.Name = "pictureBox21";
      pictureBox21.Size = new Size(21, 21);
      pictureBox21.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox20
      // 
      pictureBox20.Image =
          (Image)resources.GetObject("pictureBox20.Image");
      pictureBox20.Location = new Point(46, 107);
      pictureBox20.Name = "pictureBox20";
      pictureBox20.Size = new Size(21, 21);
      pictureBox20.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox19
      // 
      pictureBox19.Image =
          (Image)resources.GetObject("pictureBox19.Image");
      pictureBox19.Location = new Point(46, 86);
      pictureBox19.Name = "pictureBox19";
      pictureBox19.Size = new Size(21, 21);
      pictureBox19.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox18
      // 
      pictureBox18.Image =
          (Image)resources.GetObject("pictureBox18.Image");
      pictureBox18.Location = new Point(46, 65);
      pictureBox18.Name = "pictureBox18";
      pictureBox18.Size = new Size(21, 21);
      pictureBox18.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox17
      // 
      pictureBox17.Image =
          (Image)resources.GetObject("pictureBox17.Image");
      pictureBox17.Location = new Point(46, 44);
      pictureBox17.Name = "pictureBox17";
      pictureBox17.Size = new Size(21, 21);
      pictureBox17.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox16
      // 
      pictureBox16.Image =
          (Image)resources.GetObject("pictureBox16.Image");
      pictureBox16.Location = new Point(25, 191);
      pictureBox16.Name = "pictureBox16";
      pictureBox16.Size = new Size(21, 21);
      pictureBox16.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox15
      // 
      pictureBox15.Image =
          (Image)resources.GetObject("pictureBox15.Image");
      pictureBox15.Location = new Point(25, 170);
      pictureBox15.Name = "pictureBox15";
      pictureBox15.Size = new Size(21, 21);
      pictureBox15.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox14
      // 
      pictureBox14.Image =
          (Image)resources.GetObject("pictureBox14.Image");
      pictureBox14.Location = new Point(25, 149);
      pictureBox14.Name = "pictureBox14";
      pictureBox14.Size = new Size(21, 21);
      pictureBox14.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox13
      // 
      pictureBox13.Image =
          (Image)resources.GetObject("pictureBox13.Image");
      pictureBox13.Location = new Point(25, 128);
      pictureBox13.Name = "pictureBox13";
      pictureBox13.Size = new Size(21, 21);
      pictureBox13.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox12
      // 
      pictureBox12.Image =
          (Image)resources.GetObject("pictureBox12.Image");
      pictureBox12.Location = new Point(25, 107);
      pictureBox12.Name = "pictureBox12";
      pictureBox12.Size = new Size(21, 21);
      pictureBox12.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox11
      // 
      pictureBox11.Image =
          (Image)resources.GetObject("pictureBox11.Image");
      pictureBox11.Location = new Point(25, 86);
      pictureBox11.Name = "pictureBox11";
      pictureBox11.Size = new Size(21, 21);
      pictureBox11.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox10
      // 
      pictureBox10.Image =
          (Image)resources.GetObject("pictureBox10.Image");
      pictureBox10.Location = new Point(25, 65);
      pictureBox10.Name = "pictureBox10";
      pictureBox10.Size = new Size(21, 21);
      pictureBox10.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox9
      // 
      pictureBox9.Image =
          (Image)resources.GetObject("pictureBox9.Image");
      pictureBox9.Location = new Point(25, 44);
      pictureBox9.Name = "pictureBox9";
      pictureBox9.Size = new Size(21, 21);
      pictureBox9.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox4
      // 
      pictureBox4.Image =
          (Image)resources.GetObject("pictureBox4.Image");
      pictureBox4.Location = new Point(4, 107);
      pictureBox4.Name = "pictureBox4";
      pictureBox4.Size = new Size(21, 21);
      pictureBox4.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox5
      // 
      pictureBox5.Image =
          (Image)resources.GetObject("pictureBox5.Image");
      pictureBox5.Location = new Point(4, 128);
      pictureBox5.Name = "pictureBox5";
      pictureBox5.Size = new Size(21, 21);
      pictureBox5.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox6
      // 
      pictureBox6.Image =
          (Image)resources.GetObject("pictureBox6.Image");
      pictureBox6.Location = new Point(4, 149);
      pictureBox6.Name = "pictureBox6";
      pictureBox6.Size = new Size(21, 21);
      pictureBox6.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox7
      // 
      pictureBox7.Image =
          (Image)resources.GetObject("pictureBox7.Image");
      pictureBox7.Location = new Point(4, 170);
      pictureBox7.Name = "pictureBox7";
      pictureBox7.Size = new Size(21, 21);
      pictureBox7.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox8
      // 
      pictureBox8.Image =
          (Image)resources.GetObject("pictureBox8.Image");
      pictureBox8.Location = new Point(4, 191);
      pictureBox8.Name = "pictureBox8";
      pictureBox8.Size = new Size(21, 21);
      pictureBox8.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox3
      // 
      pictureBox3.Image =
          (Image)resources.GetObject("pictureBox3.Image");
      pictureBox3.Location = new Point(4, 86);
      pictureBox3.Name = "pictureBox3";
      pictureBox3.Size = new Size(21, 21);
      pictureBox3.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox2
      // 
      pictureBox2.Image =
          (Image)resources.GetObject("pictureBox2.Image");
      pictureBox2.Location = new Point(4, 65);
      pictureBox2.Name = "pictureBox2";
      pictureBox2.Size = new Size(21, 21);
      pictureBox2.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // pictureBox1
      // 
      pictureBox1.Image =
          (Image)resources.GetObject("pictureBox1.Image");
      pictureBox1.Location = new Point(4, 44);
      pictureBox1.Name = "pictureBox1";
      pictureBox1.Size = new Size(21, 21);
      pictureBox1.SizeMode = PictureBoxSizeMode.StretchImage;
      // 
      // panelPuntuacion
      // 
      panelPuntuacion.BackColor = Color.Lavender;
      panelPuntuacion.Controls.Add(fondoPanelPuntuacion);
      panelPuntuacion.Controls.Add(txtEscribirHof);
      panelPuntuacion.Controls.Add(labelEscribirHof);
      panelPuntuacion.Controls.Add(labelMarcadorPulsar);
      panelPuntuacion.Controls.Add(pictureBotonMarcador);
      panelPuntuacion.Controls.Add(labelpHOF10);
      panelPuntuacion.Controls.Add(labelpHOF9);
      panelPuntuacion.Controls.Add(labelpHOF8);
      panelPuntuacion.Controls.Add(labelpHOF7);
      panelPuntuacion.Controls.Add(labelpHOF6);
      panelPuntuacion.Controls.Add(labelpHOF5);
      panelPuntuacion.Controls.Add(labelpHOF4);
      panelPuntuacion.Controls.Add(labelpHOF3);
      panelPuntuacion.Controls.Add(labelpHOF2);
      panelPuntuacion.Controls.Add(labelpHOF1);
      panelPuntuacion.Controls.Add(labelHOF);
      panelPuntuacion.Controls.Add(labelHOF11);
      panelPuntuacion.Controls.Add(labelHOF10);
      panelPuntuacion.Controls.Add(labelHOF9);
      panelPuntuacion.Controls.Add(labelHOF8);
      panelPuntuacion.Controls.Add(labelHOF7);
      panelPuntuacion.Controls.Add(labelHOF6);
      panelPuntuacion.Controls.Add(labelHOF5);
      panelPuntuacion.Controls.Add(labelHOF4);
      panelPuntuacion.Controls.Add(labelHOF3);
      panelPuntuacion.Controls.Add(labelHOF2);
      panelPuntuacion.Controls.Add(labelHOF1);
      panelPuntuacion.Controls.Add(labelMarcadorPuntuacion);
      panelPuntuacion.Controls.Add(labelMarcadorNivel);
      panelPuntuacion.Controls.Add(labelMarcadorTiempo);
      panelPuntuacion.Controls.Add(labelMarcadorBonus);
      panelPuntuacion.Location = new Point(0, 0);
      panelPuntuacion.Name = "panelPuntuacion";
      panelPuntuacion.Size = new Size(240, 268);
      panelPuntuacion.Visible = false;
      panelPuntuacion.GotFocus += new EventHandler(panelPuntuacion_GotFocus);
      // 
      // fondoPanelPuntuacion
      // 
      fondoPanelPuntuacion.Image =
          (Image)resources.GetObject("fondoPanelPuntuacion.Image");
      fondoPanelPuntuacion.Location = new Point(0, 0);
      fondoPanelPuntuacion.Name = "fondoPanelPuntuacion";
      fondoPanelPuntuacion.Size = new Size(240, 268);
      fondoPanelPuntuacion.Click +=
          new EventHandler(ManejadorClickFondoPuntuacion);
      // 
      // txtEscribirHof
      // 
      txtEscribirHof.BackColor = SystemColors.InactiveCaption;
      txtEscribirHof.Font = new Font("Tahoma", 10F, FontStyle.Bold);
      txtEscribirHof.ForeColor = SystemColors.Info;
      txtEscribirHof.Location = new Point(65, 69);
      txtEscribirHof.MaxLength = 6;
      txtEscribirHof.Name = "txtEscribirHof";
      txtEscribirHof.Size = new Size(80, 23);
      txtEscribirHof.TabIndex = 132;
      txtEscribirHof.KeyPress += new KeyPressEventHandler(
          this.ManejadorTeclaHof);
      // 
      // labelEscribirHof
      // 
      labelEscribirHof.Font = new Font("Tahoma", 9F, FontStyle.Bold);
      labelEscribirHof.Location = new Point(40, 49);
      labelEscribirHof.Name = "labelEscribirHof";
      labelEscribirHof.Size = new Size(150, 20);
      labelEscribirHof.Text = "Escriba su Nombre:";
      labelEscribirHof.TextAlign = ContentAlignment.TopCenter;
      // 
      // labelMarcadorPulsar
      // 
      labelMarcadorPulsar.BackColor = Color.Lavender;
      labelMarcadorPulsar.Font = new Font("Arial", 8F, FontStyle.Bold);
      labelMarcadorPulsar.Location = new Point(40, 182);
      labelMarcadorPulsar.Name = "labelMarcadorPulsar";
      labelMarcadorPulsar.Size = new Size(150, 20);
      labelMarcadorPulsar.Text = "Haga clic para continuar";
      labelMarcadorPulsar.TextAlign = ContentAlignment.TopCenter;
      // 
      // pictureBotonMarcador
      // 
      pictureBotonMarcador.Location = new Point(189, 217);
      pictureBotonMarcador.Name = "pictureBotonMarcador";
      pictureBotonMarcador.Size = new Size(51, 51);
      pictureBotonMarcador.Click +=
          new EventHandler(ManejadorClickBotonMarcador);
      // 
      // labelpHOF10
      // 
      labelpHOF10.Font = new Font("Arial", 7F, FontStyle.Bold);
      labelpHOF10.Location = new Point(157, 171);
      labelpHOF10.Name = "labelpHOF10";
      labelpHOF10.Size = new Size(41, 12);
      // 
      // labelpHOF9
      // 
      labelpHOF9.Font = new Font("Arial", 7F, FontStyle.Bold);
      labelpHOF9.Location = new Point(157, 159);
      labelpHOF9.Name = "labelpHOF9";
      labelpHOF9.Size = new Size(41, 12);
      // 
      // labelpHOF8
      // 
      labelpHOF8.Font = new Font("Arial", 7F, FontStyle.Bold);
      labelpHOF8.Location = new Point(157, 147);
      labelpHOF8.Name = "labelpHOF8";
      labelpHOF8.Size = new Size(41, 12);
      // 
      // labelpHOF7
      // 
      labelpHOF7.Font = new Font("Arial", 7F, FontStyle.Bold);
      labelpHOF7.Location = new Point(157, 135);
      labelpHOF7.Name = "labelpHOF7";
      labelpHOF7.Size = new Size(41, 12);
      // 
      // labelpHOF6
      // 
      labelpHOF6.Font = new Font("Arial", 7F, FontStyle.Bold);
      labelpHOF6.Location = new Point(157, 123);
      labelpHOF6.Name = "labelpHOF6";
      labelpHOF6.Size = new Size(41, 12);
      // 
      // labelpHOF5
      // 
      labelpHOF5.Font = new Font("Arial", 7F, FontStyle.Bold);
      labelpHOF5.Location = new Point(157, 111);
      labelpHOF5.Name = "labelpHOF5";
      labelpHOF5.Size = new Size(41, 12);
      // 
      // labelpHOF4
      // 
      labelpHOF4.Font = new Font("Arial", 7F, FontStyle.Bold);
      labelpHOF4.Location = new Point(157, 99);
      labelpHOF4.Name = "labelpHOF4";
      labelpHOF4.Size = new Size(41, 12);
      // 
      // labelpHOF3
      // 
      labelpHOF3.Font = new Font("Arial", 7F, FontStyle.Bold);
      labelpHOF3.Location = new Point(157, 87);
      labelpHOF3.Name = "labelpHOF3";
      labelpHOF3.Size = new Size(41, 12);
      // 
      // labelpHOF2
      // 
      labelpHOF2.Font = new Font("Arial", 7F, FontStyle.Bold);
      labelpHOF2.Location = new Point(157, 75);
      labelpHOF2.Name = "labelpHOF2";
      labelpHOF2.Size = new Size(41, 12);
      // 
      // labelpHOF1
      // 
      labelpHOF1.Font = new Font("Arial", 7F, FontStyle.Bold);
      labelpHOF1.Location = new Point(157, 63);
      labelpHOF1.Name = "labelpHOF1";
      labelpHOF1.Size = new Size(41, 12);
      // 
      // labelHOF
      // 
      labelHOF.BackColor = Color.Lavender;
      labelHOF.Font = new Font("Tahoma", 14F, FontStyle.Bold);
      labelHOF.ForeColor = Color.DarkSlateBlue;
      labelHOF.Location = new Point(0, 65);
      labelHOF.Name = "labelHOF";
      labelHOF.Size = new Size(233, 38);
      labelHOF.Text = "¡SALON DE LA FAMA!";
      labelHOF.TextAlign = ContentAlignment.TopCenter;
      // 
      // labelHOF11
      // 
      labelHOF11.Font = new Font("Arial", 7F, FontStyle.Bold);
      labelHOF11.Location = new Point(40, 171);
      labelHOF11.Name = "labelHOF11";
      labelHOF11.Size = new Size(70, 12);
      // 
      // labelHOF10
      // 
      labelHOF10.Font = new Font("Arial", 7F, FontStyle.Bold);
      labelHOF10.Location = new Point(40, 159);
      labelHOF10.Name = "labelHOF10";
      labelHOF10.Size = new Size(70, 12);
      // 
      // labelHOF9
      // 
      labelHOF9.Font = new Font("Arial", 7F, FontStyle.Bold);
      labelHOF9.Location = new Point(40, 147);
      labelHOF9.Name = "labelHOF9";
      labelHOF9.Size = new Size(70, 12);
      // 
      // labelHOF8
      // 
      labelHOF8.Font = new Font("Arial", 7F, FontStyle.Bold);
      labelHOF8.Location = new Point(40, 135);
      labelHOF8.Name = "labelHOF8";
      labelHOF8.Size = new Size(70, 12);
      // 
      // labelHOF7
      // 
      labelHOF7.Font = new Font("Arial", 7F, FontStyle.Bold);
      labelHOF7.Location = new Point(40, 123);
      labelHOF7.Name = "labelHOF7";
      labelHOF7.Size = new Size(70, 12);
      // 
      // labelHOF6
      // 
      labelHOF6.Font = new Font("Arial", 7F, FontStyle.Bold);
      labelHOF6.Location = new Point(40, 111);
      labelHOF6.Name = "labelHOF6";
      labelHOF6.Size = new Size(70, 12);
      // 
      // labelHOF5
      // 
      labelHOF5.Font = new Font("Arial", 7F, FontStyle.Bold);
      labelHOF5.Location = new Point(40, 99);
      labelHOF5.Name = "labelHOF5";
      labelHOF5.Size = new Size(70, 12);
      // 
      // labelHOF4
      // 
      labelHOF4.Font = new Font("Arial", 7F, FontStyle.Bold);
      labelHOF4.Location = new Point(40, 87);
      labelHOF4.Name = "labelHOF4";
      labelHOF4.Size = new Size(70, 12);
      // 
      // labelHOF3
      // 
      labelHOF3.Font = new Font("Arial", 7F, FontStyle.Bold);
      labelHOF3.Location = new Point(40, 75);
      labelHOF3.Name = "labelHOF3";
      labelHOF3.Size = new Size(70, 12);
      // 
      // labelHOF2
      // 
      labelHOF2.Font = new Font("Arial", 7F, FontStyle.Bold);
      labelHOF2.Location = new Point(40, 63);
      labelHOF2.Name = "labelHOF2";
      labelHOF2.Size = new Size(70, 12);
      // 
      // labelHOF1
      // 
      labelHOF1.Font = new Font("Arial", 8F, FontStyle.Bold | FontStyle.Underline);
      labelHOF1.ForeColor = Color.Gold;
      labelHOF1.Location = new Point(65, 49);
      labelHOF1.Name = "labelHOF1";
      labelHOF1.Size = new Size(116, 13);
      labelHOF1.Text = "SALON DE LA FAMA";
      // 
      // labelMarcadorPuntuacion
      // 
      labelMarcadorPuntuacion.Font =
          new Font("Tahoma", 10F, FontStyle.Bold);
      labelMarcadorPuntuacion.Location = new Point(40, 49);
      labelMarcadorPuntuacion.Name = "labelMarcadorPuntuacion";
      labelMarcadorPuntuacion.Size = new Size(150, 20);
      // 
      // labelMarcadorNivel
      // 
      labelMarcadorNivel.Font =
          new Font("Tahoma", 10F, FontStyle.Bold);
      labelMarcadorNivel.Location = new Point(40, 119);
      labelMarcadorNivel.Name = "labelMarcadorNivel";
      labelMarcadorNivel.Size = new Size(150, 47);
      // 
      // labelMarcadorTiempo
      // 
      labelMarcadorTiempo.Font =
          new Font("Tahoma", 10F, FontStyle.Bold);
      labelMarcadorTiempo.Location = new Point(40, 89);
      labelMarcadorTiempo.Name = "labelMarcadorTiempo";
      labelMarcadorTiempo.Size = new Size(150, 20);
      // 
      // labelMarcadorBonus
      // 
      labelMarcadorBonus.Font =
          new Font("Tahoma", 10F, FontStyle.Bold);
      labelMarcadorBonus.Location = new Point(40, 69);
      labelMarcadorBonus.Name = "labelMarcadorBonus";
      labelMarcadorBonus.Size = new Size(150, 20);
      // 
      // fondoInicial
      // 
      fondoInicial.Image =
          (Image)resources.GetObject("fondoInicial.Image");
      fondoInicial.Location = new Point(0, 0);
      fondoInicial.Name = "fondoInicial";
      fondoInicial.Size = new Size(240, 268);
      // 
      // imageList1
      // 
      imageList1.ImageSize = new Size(21, 21);
      imageList1.Images.Clear();
      imageList1.Images.Add(
          (Image)resources.GetObject("resource"));
      imageList1.Images.Add(
          (Image)resources.GetObject("resource1"));
      imageList1.Images.Add(
          (Image)resources.GetObject("resource2"));
      imageList1.Images.Add(
          (Image)resources.GetObject("resource3"));
      imageList1.Images.Add(
          (Image)resources.GetObject("resource4"));
      // 
      // imageListVerde
      // 
      imageListVerde.ImageSize = new Size(21, 21);
      imageListVerde.Images.Clear();
      imageListVerde.Images.Add(
          (Image)resources.GetObject("resource5"));
      imageListVerde.Images.Add(
          (Image)resources.GetObject("resource6"));
      imageListVerde.Images.Add(
          (Image)resources.GetObject("resource7"));
      // 
      // imageListRojo
      // 
      imageListRojo.ImageSize = new Size(21, 21);
      imageListRojo.Images.Clear();
      imageListRojo.Images.Add(
          (Image)resources.GetObject("resource8"));
      imageListRojo.Images.Add(
          (Image)resources.GetObject("resource9"));
      imageListRojo.Images.Add(
          (Image)resources.GetObject("resource10"));
      // 
      // imageListAmarillo
      // 
      imageListAmarillo.ImageSize = new Size(21, 21);
      imageListAmarillo.Images.Clear();
      imageListAmarillo.Images.Add(
          (Image)resources.GetObject("resource11"));
      imageListAmarillo.Images.Add(
          (Image)resources.GetObject("resource12"));
      imageListAmarillo.Images.Add(
          (Image)resources.GetObject("resource13"));
      // 
      // imageListAzul
      // 
      imageListAzul.ImageSize = new Size(21, 21);
      imageListAzul.Images.Clear();
      imageListAzul.Images.Add(
          (Image)resources.GetObject("resource14"));
      imageListAzul.Images.Add(
          (Image)resources.GetObject("resource15"));
      imageListAzul.Images.Add(
          (Image)resources.GetObject("resource16"));
      // 
      // imageListBlanco
      // 
      imageListBlanco.ImageSize = new Size(21, 21);
      imageListBlanco.Images.Clear();
      imageListBlanco.Images.Add(
          (Image)resources.GetObject("resource17"));
      imageListBlanco.Images.Add(
          (Image)resources.GetObject("resource18"));
      imageListBlanco.Images.Add(
          (Image)resources.GetObject("resource19"));
      // 
      // imageListNaranja
      // 
      imageListNaranja.ImageSize = new Size(21, 21);
      imageListNaranja.Images.Clear();
      imageListNaranja.Images.Add(
          (Image)resources.GetObject("resource20"));
      imageListNaranja.Images.Add(
          (Image)resources.GetObject("resource21"));
      imageListNaranja.Images.Add(
          (Image)resources.GetObject("resource22"));
      // 
      // imageListLila
      // 
      imageListLila.ImageSize = new Size(21, 21);
      imageListLila.Images.Clear();
      imageListLila.Images.Add(
          (Image)resources.GetObject("resource23"));
      imageListLila.Images.Add(
          (Image)resources.GetObject("resource24"));
      imageListLila.Images.Add(
          (Image)resources.GetObject("resource25"));
      // 
      // panelEscogerIdioma
      // 
      panelEscogerIdioma.Controls.Add(imagenBanderaIng);
      panelEscogerIdioma.Controls.Add(imagenBanderaEsp);
      panelEscogerIdioma.Controls.Add(labelEscogerIdioma);
      panelEscogerIdioma.Controls.Add(fondoEscogerIdioma);
      panelEscogerIdioma.Location = new Point(0, 0);
      panelEscogerIdioma.Name = "panelEscogerIdioma";
      panelEscogerIdioma.Size = new Size(240, 268);
      // 
      // imagenBanderaIng
      // 
      imagenBanderaIng.Image =
          (Image)resources.GetObject("imagenBanderaIng.Image");
      imagenBanderaIng.Location = new Point(125, 122);
      imagenBanderaIng.Name = "imagenBanderaIng";
      imagenBanderaIng.Size = new Size(53, 34);
      imagenBanderaIng.Click += new EventHandler(ManejadorClickIngles);
      // 
      // imagenBanderaEsp
      // 
      imagenBanderaEsp.Image =
          (Image)resources.GetObject("imagenBanderaEsp.Image");
      imagenBanderaEsp.Location = new Point(52, 122);
      imagenBanderaEsp.Name = "imagenBanderaEsp";
      imagenBanderaEsp.Size = new Size(53, 36);
      imagenBanderaEsp.Click += new EventHandler(ManejadorClickEspaniol);
      // 
      // labelEscogerIdioma
      // 
      labelEscogerIdioma.Font = new Font("Tahoma", 9F, FontStyle.Bold);
      labelEscogerIdioma.Location = new Point(62, 85);
      labelEscogerIdioma.Name = "labelEscogerIdioma";
      labelEscogerIdioma.Size = new Size(120, 30);
      labelEscogerIdioma.Text = "Escoja el idioma \rChoose language";
      // 
      // fondoEscogerIdioma
      // 
      fondoEscogerIdioma.Image =
          (Image)resources.GetObject("fondoEscogerIdioma.Image");
      fondoEscogerIdioma.Location = new Point(0, 0);
      fondoEscogerIdioma.Name = "fondoEscogerIdioma";
      fondoEscogerIdioma.Size = new Size(240, 268);
      // 
      // panelGuardar
      // 
      panelGuardar.Controls.Add(fondoGuardar);
      panelGuardar.Controls.Add(pictureGuardar1);
      panelGuardar.Controls.Add(pictureGuardar2);
      panelGuardar.Controls.Add(pictureGuardar3);
      panelGuardar.Controls.Add(pictureGuardar4);
      panelGuardar.Controls.Add(pictureGuardar5);
      panelGuardar.Controls.Add(botonCerrarGuardar);
      panelGuardar.Location = new Point(0, 0);
      panelGuardar.Name = "panelGuardar";
      panelGuardar.Size = new Size(240, 268);
      panelGuardar.Visible = false;
      // 
      // fondoGuardar
      // 
      fondoGuardar.Image =
          (Image)resources.GetObject("fondoGuardar.Image");
      fondoGuardar.Location = new Point(0, 0);
      fondoGuardar.Name = "fondoGuardar";
      fondoGuardar.Size = new Size(240, 268);
      // 
      // pictureGuardar1
      // 
      pictureGuardar1.Location = new Point(80, 66);
      pictureGuardar1.Name = "pictureGuardar1";
      pictureGuardar1.Size = new Size(90, 25);
      pictureGuardar1.Click += new EventHandler(ClickPartidaGuardada1);
      // 
      // pictureGuardar2
      // 
      pictureGuardar2.Location = new Point(80, 96);
      pictureGuardar2.Name = "pictureGuardar2";
      pictureGuardar2.Size = new Size(90, 25);
      pictureGuardar2.Click += new EventHandler(ClickPartidaGuardada2);
      // 
      // pictureGuardar3
      // 
      pictureGuardar3.Location = new Point(80, 126);
      pictureGuardar3.Name = "pictureGuardar3";
      pictureGuardar3.Size = new Size(90, 25);
      pictureGuardar3.Click += new EventHandler(ClickPartidaGuardada3);
      // 
      // pictureGuardar4
      // 
      pictureGuardar4.Location = new Point(80, 156);
      pictureGuardar4.Name = "pictureGuardar4";
      pictureGuardar4.Size = new Size(90, 25);
      pictureGuardar4.Click += new EventHandler(ClickPartidaGuardada4);
      // 
      // pictureGuardar5
      // 
      pictureGuardar5.Location = new Point(80, 186);
      pictureGuardar5.Name = "pictureGuardar5";
      pictureGuardar5.Size = new Size(90, 25);
      pictureGuardar5.Click += new EventHandler(ClickPartidaGuardada5);
      // 
      // botonCerrarGuardar
      // 
      botonCerrarGuardar.Image =
          (Image)resources.GetObject("botonCerrarGuardar.Image");
      botonCerrarGuardar.Location = new Point(202, 230);
      botonCerrarGuardar.Name = "botonCerrarGuardar";
      botonCerrarGuardar.Size = new Size(38, 38);
      botonCerrarGuardar.Click += new EventHandler(CerrarGuardar);
      // 
      // imageListGuardar
      // 
      imageListGuardar.ImageSize = new Size(90, 25);
      imageListGuardar.Images.Clear();
      imageListGuardar.Images.Add(
          (Image)resources.GetObject("resource26"));
      imageListGuardar.Images.Add(
          (Image)resources.GetObject("resource27"));
      imageListGuardar.Images.Add(
          (Image)resources.GetObject("resource28"));
      imageListGuardar.Images.Add(
          (Image)resources.GetObject("resource29"));
      imageListGuardar.Images.Add(
          (Image)resources.GetObject("resource30"));
      imageListGuardar.Images.Add(
          (Image)resources.GetObject("resource31"));
      imageListGuardar.Images.Add(
          (Image)resources.GetObject("resource32"));
      imageListGuardar.Images.Add(
          (Image)resources.GetObject("resource33"));
      imageListGuardar.Images.Add(
          (Image)resources.GetObject("resource34"));
      imageListGuardar.Images.Add(
          (Image)resources.GetObject("resource35"));
      imageListGuardar.Images.Add(
          (Image)resources.GetObject("resource36"));
      imageListGuardar.Images.Add(
          (Image)resources.GetObject("resource37"));
      imageListGuardar.Images.Add(
          (Image)resources.GetObject("resource38"));
      imageListGuardar.Images.Add(
          (Image)resources.GetObject("resource39"));
      imageListGuardar.Images.Add(
          (Image)resources.GetObject("resource40"));
      imageListGuardar.Images.Add(
          (Image)resources.GetObject("resource41"));
      imageListGuardar.Images.Add(
          (Image)resources.GetObject("resource42"));
      imageListGuardar.Images.Add(
          (Image)resources.GetObject("resource43"));
      imageListGuardar.Images.Add(
          (Image)resources.GetObject("resource44"));
      imageListGuardar.Images.Add(
          (Image)resources.GetObject("resource45"));
      // 
      // imageListBoton
      // 
      imageListBoton.ImageSize = new Size(51, 51);
      imageListBoton.Images.Clear();
      imageListBoton.Images.Add(
          (Image)resources.GetObject("resource46"));
      imageListBoton.Images.Add(
          (Image)resources.GetObject("resource47"));
      // 
      // panelAcercaDe
      // 
      panelAcercaDe.Controls.Add(fondoPanelAcercaDe);
      panelAcercaDe.Controls.Add(fondoAcercaDeIng);
      panelAcercaDe.Controls.Add(botonCerrarAcercaDe);
      panelAcercaDe.Controls.Add(botonWebAcercaDe);
      panelAcercaDe.Location = new Point(0, 0);
      panelAcercaDe.Name = "panelAcercaDe";
      panelAcercaDe.Size = new Size(240, 268);
      panelAcercaDe.Visible = false;
      // 
      // fondoPanelAcercaDe
      // 
      fondoPanelAcercaDe.Image =
          (Image)resources.GetObject("fondoPanelAcercaDe.Image");
      fondoPanelAcercaDe.Location = new Point(0, 0);
      fondoPanelAcercaDe.Name = "fondoPanelAcercaDe";
      fondoPanelAcercaDe.Size = new Size(240, 268);
      // 
      // botonCerrarAcercaDe
      // 
      botonCerrarAcercaDe.Image =
          (Image)resources.GetObject("botonCerrarAcercaDe.Image");
      botonCerrarAcercaDe.Location = new Point(202, 230);
      botonCerrarAcercaDe.Name = "botonCerrarAcercaDe";
      botonCerrarAcercaDe.Size = new Size(38, 38);
      botonCerrarAcercaDe.Click += new EventHandler(CerrarAcercaDe);
      // 
      // botonWebAcercaDe
      // 
      botonWebAcercaDe.Image =
          (Image)resources.GetObject("botonWebAcercaDe.Image");
      botonWebAcercaDe.Location = new Point(111, 136);
      botonWebAcercaDe.Name = "botonWebAcercaDe";
      botonWebAcercaDe.Size = new Size(37, 20);
      botonWebAcercaDe.Click += new EventHandler(WebAcercaDe);
      // 
      // fondoAcercaDeIng
      // 
      fondoAcercaDeIng.Image =
          (Image)resources.GetObject("fondoAcercaDeIng.Image");
      fondoAcercaDeIng.Location = new Point(0, 0);
      fondoAcercaDeIng.Name = "fondoAcercaDeIng";
      fondoAcercaDeIng.Size = new Size(240, 268);
      fondoAcercaDeIng.Visible = false;
      // 
      // Conexiones
      // 
      AutoScaleDimensions = new SizeF(96F, 96F);
      AutoScaleMode = AutoScaleMode.Dpi;
      BackColor = Color.FromArgb(82, 39, 252);
      ClientSize = new Size(240, 268);
      Controls.Add(fondoInicial);
      Controls.Add(panelEscogerIdioma);
      Controls.Add(panelPuntuacion);
      Controls.Add(panelGuardar);
      Controls.Add(panelAcercaDe);
      Controls.Add(panel1);
      KeyPreview = true;
      Menu = mainMenu1;
      Name = "Conexiones";
      Text = "Conexiones";
      this.KeyDown +=
          new KeyEventHandler(this.ConexionGUI_TeclaPulsada);
      panel1.ResumeLayout(false);
      panelPuntuacion.ResumeLayout(false);
      panelEscogerIdioma.ResumeLayout(false);
      panelGuardar.ResumeLayout(false);
      panelAcercaDe.ResumeLayout(false);
      ResumeLayout(false);
    }
    #endregion
  }
}

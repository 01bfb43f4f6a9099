/*
 * Runs a path-joining puzzle in a Windows Forms window on an 11 by 8 grid of picture boxes. Each
 * level uses one sub-range of the grid, and the player joins pairs of endpoints of up to seven
 * colors by moving a cursor, in practice or challenge games that run against timers. Each cell's
 * Tag holds a casilla whose number is 0 for empty, 1 to 7 for an endpoint and 10 plus the color
 * for a cell on a path; pilaCasillas holds the path being drawn and arrayJugadas the joined ones.
 * Menu handlers set tipoJuego and dificultadActual, then call InicializarVariables,
 * InicializarTimers, InicializarLabels and GenerarTablero in that order, and the cursor methods
 * feed EjecutarJugada, which grows, shortens, joins or cuts paths and detects a won board.
 * GuardarPartida writes this state to one of five text slots, and CargarNumeroPartida reads it
 * back through CargarDatosPartida and redraws it with CargarPartida, while a ten-entry Hall of
 * Fame file and a language file are read from the program folder.
 */
using System ;
using System.Drawing ;
using System.Collections ;
using System.Windows.Forms ;
using System.IO;
using System.Collections.Generic;

namespace com.savour.games
{
	/// <summary>
	/// Juego Conexiones.
	/// </summary>
	public partial class Conexiones : System.Windows.Forms.Form
	{
		// Tipos de juego.
		private const int _JUEGOPRACTICAR = 0 ;
		/// <summary>
		/// Challenge mode: the clock counts down from the level time, a solved board opens the
		/// score panel instead of dealing a new board, and only this mode may be saved or loaded.
		/// </summary>
		private const int _JUEGODESAFIO = 1 ;
		// Codigo de caracter.
		private const int ASCII_RETURN = 13 ;
		// Archivos de la carpeta del programa y la web del autor.
		private const string _PATHIDIOMA = "Ingles.txt" ;
		/// <summary>
		/// Every file name below is joined to pathDir before use, except _PATHABOUT, which is
		/// handed to the browser unchanged.
		/// </summary>
		private const string _PATHHOWTO = "ComoJugar.htm" ;
		private const string _PATHABOUT = "http://www.savour.com" ;
		private const string _PATHHOF = "SalonFama.txt" ;
		/// <summary>
		/// Slot n (1 to 5) is stored in its own file, and its pictures in imageListGuardar start at
		/// index 4*(n-1): that offset for a saved slot, that offset plus 2 for an empty one, plus
		/// idiomaEspaniol in both cases.
		/// </summary>
		private const string _PATHSAVE1 = "Partida1.sav" ;
		private const string _PATHSAVE2 = "Partida2.sav" ;
		private const string _PATHSAVE3 = "Partida3.sav" ;
		private const string _PATHSAVE4 = "Partida4.sav" ;
		private const string _PATHSAVE5 = "Partida5.sav" ;
		/// <summary>
		/// In the code shown, sonido4 plays when a move would cut another color's path and sonido7
		/// when a challenge board is won.
		/// </summary>
		private const string _PATHSONIDO4 = "sonido4.wav" ;
		private const string _PATHSONIDO5 = "sonido5.wav" ;
		private const string _PATHSONIDO6 = "sonido6.wav" ;
		private const string _PATHSONIDO7 = "sonido7.wav" ;
		private const string _PATHSONIDO8 = "sonido8.wav" ;

		/// <summary>
		/// The application base directory, set once in the constructor; every data, save and sound
		/// file is looked up relative to it.
		/// </summary>
		private string pathDir ;
		/// <summary>
		/// One entry per level, indexed by dificultadActual from 0 to 4; each one supplies the
		/// level's grid range, its time, its bonus and its name in both languages.
		/// </summary>
		private difJuego[] juego = new difJuego[5] ;
		/// <summary>
		/// The source of the board layouts: numeroPaneles gives how many boards a level has, and
		/// devolverPanel gives the endpoint cells of one board, relative to the level's grid
		/// origin.
		/// </summary>
		private panelesConexion paneles = new panelesConexion() ;
		private Random aleatorio = new Random() ;
		/// <summary>
		/// Kept at exactly ten entries, highest score first: the constructor fills ten, and
		/// EscribirEnElHof inserts by rank and then drops the eleventh.
		/// </summary>
		private List<entradaHOF> listaHOF = new List<entradaHOF>() ;
		private int dificultadActual ;
		private int tipoJuego ;
		// 1 espaniol, 0 ingles.
		private int idiomaEspaniol = 1 ;
		// casillas[i,j]: i a lo ancho, j hacia abajo.
		private PictureBox[,] casillas = new PictureBox[11,8] ;
		/// <summary>
		/// The cell under the cursor. Its Tag gives the position that the cursor methods move from
		/// and that GuardarPartida saves.
		/// </summary>
		private PictureBox casillaActiva ;
		/// <summary>
		/// Color number n uses entry n-1. In each list, image 0 is an endpoint at rest, image 1 is
		/// an endpoint of a joined path and image 2 is an inner cell of a joined path.
		/// </summary>
		private ImageList[] coloresAsignados ;
		/// <summary>
		/// Entry 0 is the heading and entries 1 to 10 hold the names, so name n of listaHOF goes
		/// into labelsHOF[n+1].
		/// </summary>
		private Label[] labelsHOF = new Label[11] ;
		private Label[] labelsPuntosHOF = new Label[10] ;
		/// <summary>
		/// The path being drawn. The top is its head and the bottom is the endpoint it started
		/// from; the capacity of 88 covers the whole grid.
		/// </summary>
		private Stack<casilla> pilaCasillas = new Stack<casilla>(88) ;
		/// <summary>
		/// The endpoint the open path started from; null means no path is being drawn, so cursor
		/// moves only move the cursor.
		/// </summary>
		private casilla casColorActual ;
		/// <summary>
		/// The cell of another color's path that the last move bumped into; it is meaningful only
		/// while esperandoConfirmacion2 is true.
		/// </summary>
		private casilla casAux ;
		/// <summary>
		/// Slot color-1 holds that color's joined path, from its starting endpoint at index 0 to
		/// the other endpoint at the last index; null means the color is not joined.
		/// </summary>
		private casilla[][] arrayJugadas = new casilla[7][] ;
		/// <summary>
		/// The boards already dealt at the current level. The last element is always the board on
		/// screen, which is used for the win check and for reloading.
		/// </summary>
		private List<int> panelesUsados = new List<int>() ;
		/// <summary>
		/// The number of non-null slots in arrayJugadas. GenerarTablero recounts it, and
		/// EjecutarJugada adjusts it when a path is joined or cut.
		/// </summary>
		private int coloresResueltos ;
		/// <summary>
		/// Only esperandoConfirmacion2 is acted on in the shown code: while it is true, repeating
		/// the move onto casAux erases that path.
		/// </summary>
		private bool esperandoConfirmacion1, esperandoConfirmacion2, esperandoConfirmacion3 ;
		// true mientras no hay partida en curso.
		private bool finJuego = true ;
		private int puntos, bonus, tiempoExtra ;
		/// <summary>
		/// When true, winning a board stores the remaining clock as tiempoExtra instead of adding
		/// to it, and a loaded game shows clock image 1.
		/// </summary>
		private bool usandoTiempoExtra ;
		/// <summary>
		/// The cursor position for a new board. A load replaces it with the saved cursor cell, so
		/// the reloaded board puts the cursor back where it was.
		/// </summary>
		private int coordenadaI, coordenadaJ ;
		private int contadorTimer1, tickTimer, topeTimer2, contadorTimer6, contadorTimer7 ;
		/// <summary>
		/// Each timer is created on first use and stays null until then, so most uses check for
		/// null first.
		/// </summary>
		private System.Windows.Forms.Timer timer1, timer3, timer4, timer5, timer6, timer7, timer8 ;
		private bool salvar, mostrandoHOF, pidiendoPulsarTeclaPuntuacion, pidiendoPulsarTeclaHOF, teclaPulsada ;
		private bool timer3HOF, timer4HOF, finTeclasHOF ;
		/// <summary>
		/// Spanish defaults; cambiarIdioma overwrites all of these when the English file is chosen.
		/// </summary>
		private string textoLabelConfirmar = "¿Confirmar?" ;
		private string textoLabelPuntuacion = "Puntos" ;
		private string textoLabelNivel = "Nivel" ;
		private string textoLabelPuntuacionCambioNivel = "¡Enhorabuena!" ;
		private string textoLabelBonusCambioNivel = "Ha pasado" ;
		private string textoLabelTiempoCambioNivel = "al nivel" ;
		private string textoMensajeCrearNuevaPartida = "¿Desea empezar una partida nueva?" ;
		private string textoMensajeCargarPartida = "Se perdera la partida en curso. ¿Desea cargar la partida?" ;
		private string textoMensajeSalvarPartida = "Partida guardada" ;
		private string textoMensajeSobreEscribirPartida = "¿Desea sobreescribir la partida guardada?" ;

		/// <summary>
		/// Builds the level table, wires the 88 grid cells and the Hall of Fame labels by control
		/// name, shows the language chooser and loads the Hall of Fame; any exception is shown and
		/// the form still opens.
		/// </summary>
		public Conexiones(){
			InitializeComponent();
			try{
				pathDir = AppDomain.CurrentDomain.BaseDirectory ;
				// Levels 0 to 4, matching the five Practicar menu items in order.
				juego[0] = new difJuego(30,120,100,"Principiante","Beginner",2,2,7,5) ;
				juego[1] = new difJuego(40,150,250,"Pensador","Thinker",2,1,8,5) ;
				juego[2] = new difJuego(50,180,450,"Cerebro","Brain",1,1,8,6) ;
				juego[3] = new difJuego(60,210,700,"Maestro","Master",1,0,9,6) ;
				juego[4] = new difJuego(70,240,1000,"Genio","Genius",0,0,10,7) ;
				// The order fixes the color numbers: color 1 is green, color 2 red, and so on up
				// to color 7.
				coloresAsignados = new ImageList[]{imageListVerde,imageListRojo,imageListAmarillo,imageListAzul,imageListBlanco,imageListNaranja,imageListLila} ;
				// pictureBoxN es casillas[(N-1)/8,(N-1)%8].
				for (int n = 1; n <= 88; n++){
					// Example: pictureBox10 has n-1 = 9, so it becomes casillas[1,1], the second
					// cell of the second column of eight.
					PictureBox pb = (PictureBox)panel1.Controls["pictureBox"+n] ;
					casillas[(n-1)/8,(n-1)%8] = pb ;
					pb.MouseDown += new MouseEventHandler(ManejadorConseguirFoco) ;
					pb.DoubleClick += new EventHandler(ManejadorDobleClick) ;
					pb.GotFocus += new EventHandler(GotFocusHandler) ;
				}
				for (int n = 0; n < 11; n++){
					// The controls are labelHOF1 to labelHOF11 and labelpHOF1 to labelpHOF10,
					// looked up by name inside panelPuntuacion.
					labelsHOF[n] = (Label)panelPuntuacion.Controls["labelHOF"+(n+1)] ;
				}
				for (int n = 0; n < 10; n++){
					labelsPuntosHOF[n] = (Label)panelPuntuacion.Controls["labelpHOF"+(n+1)] ;
				}
				panelPuntuacion.Click += new EventHandler(ManejadorClickPanel) ;
				panelEscogerIdioma.BringToFront() ;
				// Sin archivo, el Salon de la Fama son diez entradas vacias.
				string rutaHOF = System.IO.Path.Combine(pathDir,_PATHHOF) ;
				StreamReader sr = null ;
				// A file with fewer than twenty lines makes ReadLine return null, and int.Parse
				// then throws into the catch below, so the list keeps only the entries read before
				// that point.
				if (System.IO.File.Exists(rutaHOF) == true){
					sr = new StreamReader(rutaHOF) ;
				}
				for (int n = 0; n < 10; n++){
					if (sr == null){
						listaHOF.Add(new entradaHOF(0,"")) ;
					}else{
						// The file holds pairs of lines, a score and then a name, in the same
						// format that EscribirEnElHof writes.
						int puntosHOF = int.Parse(sr.ReadLine()) ;
						listaHOF.Add(new entradaHOF(puntosHOF,sr.ReadLine())) ;
					}
				}
				if (sr != null){
					sr.Close() ;
				}
			}catch(Exception ex){
				MessageBox.Show(ex.ToString(),"Error en Conexiones()");
			}
		}

		/// <summary>
		/// Reads the English captions from the language file in a fixed order of 32 lines. Each
		/// line must contain a '-', and the text before the first '-' becomes the caption, so a
		/// line reading "Game-Partida" yields "Game".
		/// </summary>
		private void cambiarIdioma(){
			try{
				string rutaIdioma = System.IO.Path.Combine(pathDir,_PATHIDIOMA) ;
				if (System.IO.File.Exists(rutaIdioma) == true){
					// The about panel switches to its English background before any caption is
					// read.
					fondoPanelAcercaDe.Visible = false ;
					fondoAcercaDeIng.Visible =  true ;
					System.IO.StreamReader sr  = new StreamReader(rutaIdioma,System.Text.Encoding.ASCII ) ;
					string cadena = sr.ReadLine();
					// A line without a '-' gives IndexOf -1, and Substring then throws. The catch
					// shows the message, the captions already set stay changed and the rest keep
					// their Spanish text.
					mnuPartida.Text = cadena.Substring(0,cadena.IndexOf('-')) ;

					cadena = sr.ReadLine();
					menuItem18.Text = cadena.Substring(0,cadena.IndexOf('-')) ;

					cadena = sr.ReadLine();
					menuItem3.Text = cadena.Substring(0,cadena.IndexOf('-')) ;
					
					cadena = sr.ReadLine();
					menuItem17.Text = cadena.Substring(0,cadena.IndexOf('-')) ;

					cadena = sr.ReadLine();
					menuItem16.Text = cadena.Substring(0,cadena.IndexOf('-')) ;

					cadena = sr.ReadLine();
					menuItem1.Text = cadena.Substring(0,cadena.IndexOf('-')) ;

					cadena = sr.ReadLine();
					menuItem19.Text = cadena.Substring(0,cadena.IndexOf('-')) ;

					cadena = sr.ReadLine();
					menuItem4.Text = cadena.Substring(0,cadena.IndexOf('-')) ;

					cadena = sr.ReadLine();
					menuItem6.Text = cadena.Substring(0,cadena.IndexOf('-')) ;

					cadena = sr.ReadLine();
					menuItem7.Text = cadena.Substring(0,cadena.IndexOf('-')) ;

					cadena = sr.ReadLine();
					menuItem8.Text = cadena.Substring(0,cadena.IndexOf('-')) ;

					cadena = sr.ReadLine();
					menuItem5.Text = cadena.Substring(0,cadena.IndexOf('-')) ;

					cadena = sr.ReadLine();
					menuItem2.Text = cadena.Substring(0,cadena.IndexOf('-')) ;

					cadena = sr.ReadLine();
					menuItem11.Text = cadena.Substring(0,cadena.IndexOf('-')) ;

					cadena = sr.ReadLine();
					menuItem10.Text = cadena.Substring(0,cadena.IndexOf('-')) ;

					cadena = sr.ReadLine();
					menuItem9.Text = cadena.Substring(0,cadena.IndexOf('-')) ;

					cadena = sr.ReadLine();
					labelTextoPuntos.Text = cadena.Substring(0,cadena.IndexOf('-')) ;

					cadena = sr.ReadLine();
					labelTextoTiempoE.Text = cadena.Substring(0,cadena.IndexOf('-')) ;

					cadena = sr.ReadLine();
					labelEscribirHof.Text = cadena.Substring(0,cadena.IndexOf('-')) ;

					cadena = sr.ReadLine();
					labelHOF.Text = cadena.Substring(0,cadena.IndexOf('-')) ;

					cadena = sr.ReadLine();
					labelHOF1.Text = cadena.Substring(0,cadena.IndexOf('-')) ;

					cadena = sr.ReadLine();
					labelMarcadorPulsar.Text = cadena.Substring(0,cadena.IndexOf('-')) ;

					cadena = sr.ReadLine();
					textoLabelConfirmar = cadena.Substring(0,cadena.IndexOf('-')) ;

					cadena = sr.ReadLine();
					textoLabelPuntuacion = cadena.Substring(0,cadena.IndexOf('-')) ;

					cadena = sr.ReadLine();
					textoLabelNivel = cadena.Substring(0,cadena.IndexOf('-')) ;

					cadena = sr.ReadLine();
					textoLabelPuntuacionCambioNivel = cadena.Substring(0,cadena.IndexOf('-')) ;

					cadena = sr.ReadLine();
					textoLabelBonusCambioNivel = cadena.Substring(0,cadena.IndexOf('-')) ;

					cadena = sr.ReadLine();
					textoLabelTiempoCambioNivel = cadena.Substring(0,cadena.IndexOf('-')) ;

					cadena = sr.ReadLine();
					textoMensajeCrearNuevaPartida = cadena.Substring(0,cadena.IndexOf('-')) ;

					cadena = sr.ReadLine();
					textoMensajeCargarPartida = cadena.Substring(0,cadena.IndexOf('-')) ;

					cadena = sr.ReadLine();
					textoMensajeSalvarPartida = cadena.Substring(0,cadena.IndexOf('-')) ;

					cadena = sr.ReadLine();
					textoMensajeSobreEscribirPartida  = cadena.Substring(0,cadena.IndexOf('-')) ;
					sr.Close();

				}else{
					// A missing file leaves every caption in Spanish.
					System.Windows.Forms.MessageBox.Show("Language file didn't find","Error");
				}

			}catch (Exception ex){
				MessageBox.Show(ex.Message,"Error en cambiarIdioma()");
			}
		}


		/// <summary>
		/// timer1 is paused while the panel is open and resumed when it is closed, unless the game
		/// has ended or was saved meanwhile.
		/// </summary>
		private void MenuAcercaDe(object sender, System.EventArgs e) {
			PasarPanelAcercaDeAdelante() ;
			if (timer1 != null){
				timer1.Enabled = false ;
			}
		}
		
		private void MenuComoJugar(object sender, System.EventArgs e) {
			// Starts IExplore.exe with the full path of the help page as its argument.
			string rutaOnlineUsage  = System.IO.Path.Combine(pathDir,_PATHHOWTO); 
			System.Diagnostics.Process.Start("IExplore.exe",rutaOnlineUsage  ) ;
		}
			
		private void MenuCargarPartida(object sender, System.EventArgs e) {
			// With salvar false, a click on a slot loads that slot instead of saving to it.
			salvar = false ;
			PasarPanelGuardarAdelante();
			if (timer1 != null){
				timer1.Enabled = false ;
			}
		}

		/// <summary>
		/// Loads the slot file rutaPartida. It asks first only when a game is running, rebuilds
		/// fresh timers and labels, overwrites them with the saved state, redraws the board and
		/// restarts the clock; a missing file only shows a message.
		/// </summary>
		private void CargarNumeroPartida(string rutaPartida){
			try{
				string mensaje = textoMensajeCargarPartida ;
				// The dialog title is the menu text after '&': "&Cargar" gives "Cargar". With no
				// '&', IndexOf gives -1, so the start index is 0 and the whole text is used.
				string titulo = menuItem11.Text.Substring(menuItem11.Text.IndexOf('&')+1) ;
				System.Windows.Forms.MessageBoxButtons botones = System.Windows.Forms.MessageBoxButtons.YesNo ;
				DialogResult res ;
				// With no timer or no running game there is nothing to lose, so the answer is
				// taken as yes without asking.
				if (timer1 == null || finJuego == true){
					res = System.Windows.Forms.DialogResult.Yes ;
				}else{
					res = System.Windows.Forms.MessageBox.Show(mensaje,titulo , botones,System.Windows.Forms.MessageBoxIcon.Question ,System.Windows.Forms.MessageBoxDefaultButton.Button1);
				}
			
				if (res== DialogResult.Yes){
					string rutaArchivoACargar = System.IO.Path.Combine(pathDir,rutaPartida) ;
					if (System.IO.File.Exists(rutaArchivoACargar) == true){
						// Only challenge games are saved, so a loaded game is always a challenge
						// game.
						tipoJuego = _JUEGODESAFIO ;
						// These must run before CargarDatosPartida: it writes timer3.Interval into
						// the timer created here, and its values replace the ones these set up.
						InicializarVariables();
						InicializarTimers();
						InicializarLabels();
						// The timer stays off while the loaded data replaces the freshly
						// initialised values and the board is redrawn, and is re-enabled after
						// a load that succeeds.
						timer1.Enabled = false ;
				
						if (CargarDatosPartida(rutaPartida) == false){
							// A file that does not load leaves no game running.
							finJuego = true ;
							fondoInicial.Visible = true ;
							menuItem10.Enabled = false ;
							return ;
						}
						// Draws the board and paths from the fields that CargarDatosPartida has
						// just filled.
						CargarPartida();
				
						// Only these three labels are refreshed from the loaded values.
						labelDificultad.Text = juego[dificultadActual].getDificultad(idiomaEspaniol) ;
						labelPuntos.Text = puntos.ToString() ;
						labelTiempoE.Text = tiempoExtra.ToString() ;
						PasarPanelGuardarAtras();
						timer1.Enabled = true ;
					}else{
						System.Windows.Forms.MessageBox.Show("No hay actualmente ninguna partida guardada") ;
					}
				}
			}catch(Exception ex){
				System.Windows.Forms.MessageBox.Show(ex.ToString(),"Error en CargarNumeroPartida()");
			}
		}
		
		private void WebAcercaDe(object sender, System.EventArgs e) {
			System.Diagnostics.Process.Start("IExplore.exe",_PATHABOUT ) ;
		}
		

		
		private void CerrarAcercaDe(object sender, System.EventArgs e) {
			PasarPanelAcercaDeAtras() ;
			// The clock resumes only if a game is still running, because a save made while the
			// panel was open ends the game.
			if (timer1 != null && finJuego == false){
				timer1.Enabled = true ;
			}
		}
		
		private void CerrarGuardar(object sender, System.EventArgs e) {
			PasarPanelGuardarAtras() ;
			// After a successful load the panel has already gone back and the clock is already on;
			// this path covers closing without choosing a slot.
			if (timer1 != null && finJuego == false){
				timer1.Enabled = true ;
			}
		}
		
		private void PasarPanelAcercaDeAdelante(){
			// The buttons are raised after the panel so that they stay above it.
			panelAcercaDe.BringToFront() ;
			botonCerrarAcercaDe.BringToFront() ;
			botonWebAcercaDe.BringToFront() ;
			panelAcercaDe.Visible = true ;
		}
		
		private void PasarPanelAcercaDeAtras(){
			// Only the z-order changes, and Visible stays true; the panel is hidden by going
			// behind the other controls.
			panelAcercaDe.SendToBack() ;
		}
		
		private void PasarPanelGuardarAdelante(){
			// Brings the five slot pictures and the close button above the panel. It does not
			// refresh their images or Tags; VerPartidasGuardadas does that.
			panelGuardar.BringToFront() ;
			pictureGuardar1.BringToFront() ;
			pictureGuardar2.BringToFront() ;
			pictureGuardar3.BringToFront() ;
			pictureGuardar4.BringToFront() ;
			pictureGuardar5.BringToFront() ;
			botonCerrarGuardar.BringToFront() ;
			panelGuardar.Visible = true ;
		}

		private void PasarPanelGuardarAtras(){
			panelGuardar.SendToBack() ;
		}
		

		private void MenuGuardarPartida(object sender, System.EventArgs e) {
			// Practice games cannot be saved, so the slot panel does not open for them.
			if (tipoJuego == _JUEGOPRACTICAR){
				System.Windows.Forms.MessageBox.Show("Solo se puede guardar partida en Desafio","Atencion!") ;
				return;
			}
			salvar = true ;
			PasarPanelGuardarAdelante();
			if (timer1 != null){
				timer1.Enabled = false ;
			}
		}
		
		/// <summary>
		/// Handles slot 1. Its Tag must already be a bool set by VerPartidasGuardadas, true when
		/// the slot file exists. In save mode an empty slot is written without asking and a full
		/// one asks before overwriting, after which the slot is shown as full. In load mode only a
		/// full slot reacts, and because a successful load deletes the file, the slot then shows as
		/// empty.
		/// </summary>
		private void ClickPartidaGuardada1(object sender, System.EventArgs e) {
			if (salvar == true){
				string mensaje = textoMensajeSobreEscribirPartida ;
				string titulo = menuItem10.Text.Substring(menuItem10.Text.IndexOf('&')+1) ;
				System.Windows.Forms.MessageBoxButtons botones = System.Windows.Forms.MessageBoxButtons.YesNo ;
				DialogResult res ;
				if ((bool)pictureGuardar1.Tag == false){
					res = System.Windows.Forms.DialogResult.Yes ;
				}else{
					res = System.Windows.Forms.MessageBox.Show(mensaje,titulo , botones,System.Windows.Forms.MessageBoxIcon.Question ,System.Windows.Forms.MessageBoxDefaultButton.Button1);
				}
				if (res== DialogResult.Yes){
					GuardarPartida(_PATHSAVE1);
					if ((bool)pictureGuardar1.Tag == false){
						// Image 0 plus the language index is the saved picture of slot 1.
						pictureGuardar1.Image = imageListGuardar.Images[0 + idiomaEspaniol] ;
						pictureGuardar1.Tag = true ;
					}
				}
				
			}else{
				if ((bool)pictureGuardar1.Tag == true){
					CargarNumeroPartida(_PATHSAVE1) ;
					// The file is gone after a successful load, because CargarDatosPartida deletes
					// it, so the slot is switched to its empty picture, 2 plus the language index.
					if (System.IO.File.Exists(System.IO.Path.Combine(pathDir,_PATHSAVE1)) == false){
						pictureGuardar1.Image = imageListGuardar.Images[2+idiomaEspaniol] ;
						pictureGuardar1.Tag = false ;
					}
				}
			}
		}
		
		/// <summary>
		/// Same as ClickPartidaGuardada1 for slot 2, whose pictures are 4 (saved) and 6 (empty),
		/// plus the language index.
		/// </summary>
		private void ClickPartidaGuardada2(object sender, System.EventArgs e) {
			if (salvar == true){
				string mensaje = textoMensajeSobreEscribirPartida ;
				string titulo = menuItem10.Text.Substring(menuItem10.Text.IndexOf('&')+1) ;
				System.Windows.Forms.MessageBoxButtons botones = System.Windows.Forms.MessageBoxButtons.YesNo ;
				DialogResult res ;
				if ((bool)pictureGuardar2.Tag == false){
					res = System.Windows.Forms.DialogResult.Yes ;
				}else{
					res = System.Windows.Forms.MessageBox.Show(mensaje,titulo , botones,System.Windows.Forms.MessageBoxIcon.Question ,System.Windows.Forms.MessageBoxDefaultButton.Button1);
				}
				if (res== DialogResult.Yes){
					GuardarPartida(_PATHSAVE2);
					if ((bool)pictureGuardar2.Tag == false){
						pictureGuardar2.Image = imageListGuardar.Images[4+idiomaEspaniol] ;
						pictureGuardar2.Tag = true ;
					}
				}
				
			}else{
				if ((bool)pictureGuardar2.Tag == true){
					CargarNumeroPartida(_PATHSAVE2) ;
					if (System.IO.File.Exists(System.IO.Path.Combine(pathDir,_PATHSAVE2)) == false){
						pictureGuardar2.Image = imageListGuardar.Images[6+idiomaEspaniol] ;
						pictureGuardar2.Tag = false ;
					}
				}
			}
		}
		
		/// <summary>
		/// Same as ClickPartidaGuardada1 for slot 3, whose pictures are 8 (saved) and 10 (empty),
		/// plus the language index.
		/// </summary>
		private void ClickPartidaGuardada3(object sender, System.EventArgs e) {
			if (salvar == true){
				string mensaje = textoMensajeSobreEscribirPartida ;
				string titulo = menuItem10.Text.Substring(menuItem10.Text.IndexOf('&')+1) ;
				System.Windows.Forms.MessageBoxButtons botones = System.Windows.Forms.MessageBoxButtons.YesNo ;
				DialogResult res ;
				if ((bool)pictureGuardar3.Tag == false){
					res = System.Windows.Forms.DialogResult.Yes ;
				}else{
					res = System.Windows.Forms.MessageBox.Show(mensaje,titulo , botones,System.Windows.Forms.MessageBoxIcon.Question ,System.Windows.Forms.MessageBoxDefaultButton.Button1);
				}
				if (res== DialogResult.Yes){
					GuardarPartida(_PATHSAVE3);
					if ((bool)pictureGuardar3.Tag == false){
						pictureGuardar3.Image = imageListGuardar.Images[8+idiomaEspaniol] ;
						pictureGuardar3.Tag = true ;
					}
				}
				
			}else{
				if ((bool)pictureGuardar3.Tag == true){
					CargarNumeroPartida(_PATHSAVE3) ;
					if (System.IO.File.Exists(System.IO.Path.Combine(pathDir,_PATHSAVE3)) == false){
						pictureGuardar3.Image = imageListGuardar.Images[10+idiomaEspaniol] ;
						pictureGuardar3.Tag = false ;
					}
				}
			}
		}
		
		/// <summary>
		/// Same as ClickPartidaGuardada1 for slot 4, whose pictures are 12 (saved) and 14 (empty),
		/// plus the language index.
		/// </summary>
		private void ClickPartidaGuardada4(object sender, System.EventArgs e) {
			if (salvar == true){
				string mensaje = textoMensajeSobreEscribirPartida ;
				string titulo = menuItem10.Text.Substring(menuItem10.Text.IndexOf('&')+1) ;
				System.Windows.Forms.MessageBoxButtons botones = System.Windows.Forms.MessageBoxButtons.YesNo ;
				DialogResult res ;
				if ((bool)pictureGuardar4.Tag == false){
					res = System.Windows.Forms.DialogResult.Yes ;
				}else{
					res = System.Windows.Forms.MessageBox.Show(mensaje,titulo , botones,System.Windows.Forms.MessageBoxIcon.Question ,System.Windows.Forms.MessageBoxDefaultButton.Button1);
				}
				if (res== DialogResult.Yes){
					GuardarPartida(_PATHSAVE4);
					if ((bool)pictureGuardar4.Tag == false){
						pictureGuardar4.Image = imageListGuardar.Images[12+idiomaEspaniol] ;
						pictureGuardar4.Tag = true ;
					}
				}
				
			}else{
				if ((bool)pictureGuardar4.Tag == true){
					CargarNumeroPartida(_PATHSAVE4) ;
					if (System.IO.File.Exists(System.IO.Path.Combine(pathDir,_PATHSAVE4)) == false){
						pictureGuardar4.Image = imageListGuardar.Images[14+idiomaEspaniol] ;
						pictureGuardar4.Tag = false ;
					}
				}
			}
		}
		
		/// <summary>
		/// Same as ClickPartidaGuardada1 for slot 5, whose pictures are 16 (saved) and 18 (empty),
		/// plus the language index.
		/// </summary>
		private void ClickPartidaGuardada5(object sender, System.EventArgs e) {
			if (salvar == true){
				string mensaje = textoMensajeSobreEscribirPartida ;
				string titulo = menuItem10.Text.Substring(menuItem10.Text.IndexOf('&')+1) ;
				System.Windows.Forms.MessageBoxButtons botones = System.Windows.Forms.MessageBoxButtons.YesNo ;
				DialogResult res ;
				if ((bool)pictureGuardar5.Tag == false){
					res = System.Windows.Forms.DialogResult.Yes ;
				}else{
					res = System.Windows.Forms.MessageBox.Show(mensaje,titulo , botones,System.Windows.Forms.MessageBoxIcon.Question ,System.Windows.Forms.MessageBoxDefaultButton.Button1);
				}
				if (res== DialogResult.Yes){
					GuardarPartida(_PATHSAVE5);
					if ((bool)pictureGuardar5.Tag == false){
						pictureGuardar5.Image = imageListGuardar.Images[16+idiomaEspaniol] ;
						pictureGuardar5.Tag = true ;
					}
				}
				
			}else{
				if ((bool)pictureGuardar5.Tag == true){
					CargarNumeroPartida(_PATHSAVE5) ;
					if (System.IO.File.Exists(System.IO.Path.Combine(pathDir,_PATHSAVE5)) == false){
						pictureGuardar5.Image = imageListGuardar.Images[18+idiomaEspaniol] ;
						pictureGuardar5.Tag = false ;
					}
				}
			}
		}
		
		/// <summary>
		/// Reverses the stack in place. CopyTo writes the elements top first, so pushing them back
		/// in array order puts the old top at the bottom. Example: a stack with C on top, then B,
		/// then A gives [C,B,A], and the pushes leave A on top. The loader needs this because the
		/// file lists the path head first.
		/// </summary>
		private void InvertirPilaCasillas(){
			try{
				casilla[] a = new casilla[pilaCasillas.Count] ;
				pilaCasillas.CopyTo(a,0) ;
				pilaCasillas.Clear() ;
				for (int i = 0; i < (a.Length); i++){
					pilaCasillas.Push(a[i]) ;
				}
			}catch(Exception ex){
				MessageBox.Show(ex.ToString(), "Error en invertirPilaCasillas");
			}
		}

		/// <summary>
		/// Parses a cell written in the save file as "i-j_color" into a casilla. Example: "3-5_12"
		/// has '-' at index 1 and '_' at index 3, so it gives i 3, j 5 and color 12. A missing
		/// separator makes Substring or int.Parse throw.
		/// </summary>
		private casilla StringToCasilla(string cadena){
			int a = int.Parse(cadena.Substring(0,cadena.IndexOf('-')));
			int b = int.Parse(cadena.Substring(cadena.IndexOf('-')+1, cadena.IndexOf('_') - cadena.IndexOf('-')-1 ));
			int c = int.Parse(cadena.Substring(cadena.IndexOf('_')+1));
			return new casilla(a,b,c);
		}

		/// <summary>
		/// For every joined color, puts the loaded casilla objects back into the Tags of the inner
		/// cells and draws them. GenerarTablero has just given those cells fresh casillas with
		/// number 0, so without this step EjecutarJugada would treat them as empty.
		/// </summary>
		private void DibujarJugadasTrasCarga(){
			try{
				casilla cas;
				for (int i = 0; i<7 ; i++){
					if (arrayJugadas[i] != null ){
						// Indices 0 and Length-1 are the endpoints, which keep the Tags from the
						// board layout.
						for(int j = 1 ; j < (arrayJugadas[i].Length)-1; j++){
							cas = arrayJugadas[i][j];
							casillas[cas.devi(),cas.devj()].Tag = cas ;
							casillas[cas.devi(),cas.devj()].Image = coloresAsignados[arrayJugadas[i][0].devNumColor()-1].Images[2] ;
						}
						
						// The color comes from the starting endpoint, and CambiarImagenColor
						// repaints both endpoints of that color as joined.
						CambiarImagenColor(arrayJugadas[i][0],coloresAsignados[arrayJugadas[i][0].devNumColor()-1].Images[1]) ;
					}
				}
			}catch(Exception ex){
				MessageBox.Show(ex.ToString(),"Error en dibujgarJugadaTrasCarga()") ;
			}
		}

		/// <summary>
		/// Redraws the open path from pila, a top-first copy of pilaCasillas: pila[0] is the head
		/// and the last element is the starting endpoint. Every element except the last gets the
		/// path image and its loaded Tag back.
		/// </summary>
		private void DibujarJugadaActualPila(casilla[] pila){
			try{
				casilla cas ;
					for (int i = 0 ; i < (pila.Length) -1; i++){
						cas = pila[i];
						casillas[cas.devi(),cas.devj()].Image = imageList1.Images[0];
						casillas[cas.devi(),cas.devj()].Tag = cas ;
					}
				cas = pila[pila.Length-1];
				// The starting endpoint keeps its Tag, and both endpoints of the open color get
				// image 1.
				CambiarImagenColor(cas,coloresAsignados[cas.devNumColor()-1].Images[1]);
				

			}catch (Exception ex){
				MessageBox.Show(ex.ToString(),"Error en dibujarJugadaActualPila()");
			}
		}

		/// <summary>
		/// Redraws a loaded game in dependency order: the board first, because it resets every Tag,
		/// then the joined paths, then the open path, which is drawn only when the stack has cells.
		/// </summary>
		private void CargarPartida(){
			try{
				fondoInicial.Visible = false ;
				menuItem10.Enabled = true;
				// The board on screen is the last one in panelesUsados, and the loader always
				// reads at least one board number, so the list is never empty here.
				GenerarTablero(true,panelesUsados[panelesUsados.Count-1]);
				DibujarJugadasTrasCarga();
				if (pilaCasillas.Count > 0){
					casilla[] arrayAuxPila = new casilla[pilaCasillas.Count];
					pilaCasillas.CopyTo(arrayAuxPila,0);
					DibujarJugadaActualPila(arrayAuxPila);
				}
				if (usandoTiempoExtra == true){
					pictureBoxReloj.Image = imageList1.Images[1];
				}
				panel1.Focus();
			}catch(Exception ex){
				MessageBox.Show(ex.ToString(),"Error en CargarPartida()");
			}
		}
		
		/// <summary>
		/// Reads a save file written by GuardarPartida. Both methods must keep the same line order
		/// and marker texts, or every later field is misread. Any line that fails to parse shows
		/// the exception, closes the file and returns false, so the fields already read stay
		/// changed and the file is not deleted. bool fields are read with bool.Parse, which accepts
		/// the "True"/"False" written by bool.ToString.
		/// </summary>
		private bool CargarDatosPartida(string rutaPartida){
			System.IO.StreamReader sr = null ;
			try{
				// These are reset before reading, so anything the file does not mention, such as
				// an open path, is left empty.
				casColorActual = null ;
				
				arrayJugadas = new casilla[7][] ;
				pilaCasillas = new Stack<casilla>(88)    ;
				panelesUsados.Clear();
				finJuego = false ;
				string cadena ;
				int num ;
				
				string rutaPartidaGuardada = System.IO.Path.Combine(pathDir,rutaPartida) ;
				sr  = new StreamReader(rutaPartidaGuardada,System.Text.Encoding.ASCII ) ;
				cadena = sr.ReadLine();
				// The file starts with the level, then the board numbers up to the "Fin
				// panelesUsados" marker, then the points, bonus, extra time, the extra-time flag
				// and the cursor position. A file cut short makes ReadLine return null, and the
				// next parse or compare throws into the catch.
				dificultadActual  = int.Parse(cadena);
				cadena = sr.ReadLine();
				// The first board number is read without checking for the marker, so panelesUsados
				// always ends with at least one entry.
				num = int.Parse(cadena);
				panelesUsados.Add(num);
				cadena = sr.ReadLine();
				while ( cadena.CompareTo("Fin panelesUsados")  != 0 ){
					num = int.Parse(cadena);
					panelesUsados.Add(num);
					cadena = sr.ReadLine();
				}
				cadena = sr.ReadLine();
				puntos = int.Parse(cadena);
				cadena = sr.ReadLine();
				bonus = int.Parse(cadena);
				cadena = sr.ReadLine();
				tiempoExtra  = int.Parse(cadena);
				cadena = sr.ReadLine();
				usandoTiempoExtra = bool.Parse(cadena);
				cadena = sr.ReadLine();
				coordenadaI = int.Parse(cadena);
				cadena = sr.ReadLine();
				coordenadaJ = int.Parse(cadena);
				cadena = sr.ReadLine();
				// The "casColorActual" marker and its cell are written only when a path is in
				// progress. When the marker is present, the read after its cell consumes the
				// "Inicio Pila" marker. Otherwise this read has already consumed it.
				if (cadena.CompareTo("casColorActual") == 0){
					cadena = sr.ReadLine();
					casColorActual = StringToCasilla(cadena);
					cadena = sr.ReadLine();
				}
				// The stack lines run head first, so pushing them in reading order leaves the
				// starting endpoint on top; InvertirPilaCasillas turns the stack back.
				cadena = sr.ReadLine();
				while (cadena.CompareTo("Fin Pila") != 0 ){
					pilaCasillas.Push(StringToCasilla(cadena)) ;
					cadena = sr.ReadLine();
				}
				InvertirPilaCasillas();
				cadena = sr.ReadLine();
				// Each joined color is a block: "Color-k", then its cells from one endpoint to the
				// other, then "Fin Color". For example, "Color-3" fills arrayJugadas[3].
				while ( cadena.CompareTo("Fin Array de Jugadas") != 0 ){
					num = int.Parse( cadena.Substring(cadena.IndexOf('-')+1) );
					cadena = sr.ReadLine();
					List<casilla> listAux = new List<casilla>();
					while (cadena.CompareTo("Fin Color") != 0 ){
						listAux.Add(StringToCasilla(cadena)) ;
						cadena = sr.ReadLine();
					}
					arrayJugadas[num] = new casilla[listAux.Count];
					for (int j = 0; j< listAux.Count; j++){
						arrayJugadas[num][j] = listAux[j];
					}
					cadena = sr.ReadLine();
				}
				cadena = sr.ReadLine();
				esperandoConfirmacion1 = bool.Parse(cadena);
				cadena = sr.ReadLine();
				esperandoConfirmacion2  =bool.Parse(cadena);
				// The cell awaiting confirmation is written only while the flag is true, so it is
				// read only then.
				if (esperandoConfirmacion2 == true){
					cadena = sr.ReadLine();
					casAux = StringToCasilla(cadena);
				}
				cadena = sr.ReadLine();
				esperandoConfirmacion3 = bool.Parse(cadena);
				
				cadena = sr.ReadLine();
				contadorTimer1 = int.Parse(cadena);
				cadena = sr.ReadLine();
				tickTimer  = int.Parse(cadena);
				cadena = sr.ReadLine();
				topeTimer2 = int.Parse(cadena);
				cadena = sr.ReadLine();
				// The saved bonus interval goes straight into the timer3 that CargarNumeroPartida
				// created before this call.
				timer3.Interval  = int.Parse(cadena);
				sr.Close();
				// The slot file is deleted after a successful read, so each save can be resumed
				// only once.
				System.IO.File.Delete(rutaPartidaGuardada);
				return true ;
			}catch (Exception ex){
				if (sr != null){
					sr.Close();
				}
				MessageBox.Show(ex.ToString(),"error en CargarDatosPartida()");
				return false ;
			}
		}
		
		/// <summary>
		/// Writes the running game to rutaPartida and ends it. It does nothing unless a timer
		/// exists and a game is running. finJuego is set first, the timers stop, the state is
		/// written in the order that CargarDatosPartida reads it, and the start image then covers
		/// the board.
		/// </summary>
		private void GuardarPartida(string rutaPartida){
			try{
				if ((timer1 != null) && (finJuego == false) ){
					finJuego = true;

					string rutaArchivoAGuardar = System.IO.Path.Combine(pathDir,rutaPartida) ;
					// FileMode.Create makes the file or empties an existing one before the writer
					// opens it.
					System.IO.FileStream fs = new System.IO.FileStream(rutaArchivoAGuardar,System.IO.FileMode.Create,System.IO.FileAccess.Write,System.IO.FileShare.Write); 
					fs.Close();
					if (timer1 != null){
						timer1.Enabled = false ;
					}
					if (timer3 != null){
						timer3.Enabled = false ;
					}
					StreamWriter sw = new StreamWriter(rutaArchivoAGuardar,false,System.Text.Encoding.ASCII);
						sw.WriteLine(dificultadActual.ToString());
					int cont ;
						for (cont = 0; cont < panelesUsados.Count; cont++  ){
							sw.WriteLine(panelesUsados[cont].ToString());
						}
						sw.WriteLine("Fin panelesUsados");
						sw.WriteLine(puntos.ToString());
						sw.WriteLine(bonus.ToString());
						sw.WriteLine(tiempoExtra.ToString());
						sw.WriteLine(usandoTiempoExtra.ToString());
						// The saved cursor position comes from the cursor cell's Tag, not from
						// coordenadaI and coordenadaJ, so a loaded board shows the cursor where it
						// was left.
						casilla cas = (casilla)casillaActiva.Tag;
						sw.WriteLine(cas.devi().ToString());
						sw.WriteLine(cas.devj().ToString());
						// The marker and its cell are written only while a path is open, which is
						// the case that CargarDatosPartida checks for.
						if (casColorActual !=null){
							sw.WriteLine("casColorActual");
							sw.WriteLine(casColorActual.ToString());
						}
						sw.WriteLine("Inicio Pila");
						// Popping writes the head first and empties pilaCasillas; the game has
						// already ended, so the stack is not needed again.
						while (pilaCasillas.Count>0){
							sw.WriteLine(pilaCasillas.Pop().ToString());
						}
						sw.WriteLine("Fin Pila");
					int i,j;
						for (i=0;i<7;i++){
							if (arrayJugadas[i]!= null){
								// The color index written is 0-based (the slot in arrayJugadas),
								// and the loader uses it as an index in the same way.
								sw.WriteLine("Color-"+i.ToString());
								for (j = 0 ; j < arrayJugadas[i].Length;j++){
									sw.WriteLine(arrayJugadas[i][j].ToString());
								}
								sw.WriteLine("Fin Color");
							}
						}
						sw.WriteLine("Fin Array de Jugadas");
						sw.WriteLine(esperandoConfirmacion1.ToString());
						sw.WriteLine(esperandoConfirmacion2.ToString());
						// The cell awaiting confirmation follows its flag only when the flag is
						// true, matching the conditional read in the loader.
						if (esperandoConfirmacion2 == true){
							sw.WriteLine(casAux.ToString());
						}
						sw.WriteLine(esperandoConfirmacion3.ToString());
						sw.WriteLine(contadorTimer1.ToString());
						sw.WriteLine(tickTimer.ToString());
						sw.WriteLine(topeTimer2.ToString());
						sw.WriteLine(timer3.Interval.ToString());
					sw.Close();
					// The saved game is no longer playable, so the menu entry that needs a running
					// game is turned off.
					menuItem10.Enabled = false;
					PasarPanelGuardarAtras();
					fondoInicial.Visible = true ;

					System.Windows.Forms.MessageBox.Show(textoMensajeSalvarPartida,menuItem10.Text.Substring(menuItem10.Text.IndexOf('&')+1));
				}
			}catch(Exception ex){
				MessageBox.Show(ex.ToString(), "Error en guardarPartida()");
			}
		}
		
		/// <summary>
		/// A challenge always starts at level 0. tipoJuego and dificultadActual are set before
		/// InicializarTimers because it reads both to choose the clock direction, the time and the
		/// bonus.
		/// </summary>
		private void MenuDesafio(object sender, System.EventArgs e) {
			if (PedirConfirmacion() == true){				
				tipoJuego = _JUEGODESAFIO ;
				dificultadActual = 0  ;
				InicializarVariables();
				InicializarTimers();
				InicializarLabels();	
				// The false flag makes GenerarTablero pick a random unused board, so the 0 passed
				// here is ignored.
				GenerarTablero(false,0);
			}
		}

		/// <summary>
		/// Asks before replacing a game only when the start image is hidden, that is, when a board
		/// is on screen. A No answer returns false, and any other answer returns true.
		/// </summary>
		private bool PedirConfirmacion(){
			bool permitir = true ;
			if (fondoInicial.Visible == false){
				string mensaje = textoMensajeCrearNuevaPartida ;
				string titulo = menuItem2.Text.Substring(menuItem2.Text.IndexOf('&')+1) ;
				System.Windows.Forms.MessageBoxButtons botones = System.Windows.Forms.MessageBoxButtons.YesNo ;
				DialogResult res = System.Windows.Forms.MessageBox.Show(mensaje,titulo , botones,System.Windows.Forms.MessageBoxIcon.Question ,System.Windows.Forms.MessageBoxDefaultButton.Button1);
				if (res== DialogResult.No){
					permitir = false;
				}
			}
			return permitir ;
		}

		/// <summary>
		/// Each practice menu item starts a practice game at one fixed level, from 0 here to 4 for
		/// Genio, in the same order of calls as MenuDesafio.
		/// </summary>
		private void MenuPracticarPrincipiante(object sender, System.EventArgs e) {
			if (PedirConfirmacion() == true){
				tipoJuego = _JUEGOPRACTICAR ;
				dificultadActual = 0  ;
				InicializarVariables();
				InicializarTimers();
				InicializarLabels();	
				GenerarTablero(false,0);
			}
		}
		
		private void MenuPracticarPensador(object sender, System.EventArgs e) {
			if (PedirConfirmacion() == true){
				tipoJuego = _JUEGOPRACTICAR ;
				dificultadActual = 1  ;
				InicializarVariables();
				InicializarTimers();
				InicializarLabels();	
				GenerarTablero(false,0);
			}
		}
		
		private void MenuPracticarCerebro(object sender, System.EventArgs e) {
			if (PedirConfirmacion() == true){
				tipoJuego = _JUEGOPRACTICAR ;
				dificultadActual = 2  ;
				InicializarVariables();
				InicializarTimers();
				InicializarLabels();	
				GenerarTablero(false,0);
			}
		}
		
		private void MenuPracticarMaestro(object sender, System.EventArgs e) {
			if (PedirConfirmacion() == true){
				tipoJuego = _JUEGOPRACTICAR ;
				dificultadActual = 3  ;
				InicializarVariables();
				InicializarTimers();
				InicializarLabels();	
				GenerarTablero(false,0);
			}
		}
		
		private void MenuPracticarGenio(object sender, System.EventArgs e) {
			if (PedirConfirmacion() == true){
				tipoJuego = _JUEGOPRACTICAR ;
				dificultadActual = 4  ;
				InicializarVariables();
				InicializarTimers();
				InicializarLabels();
				GenerarTablero(false,0);
			}
		}
		
		private void panel1_GotFocus(object sender, System.EventArgs e) {

		}
		
		private void panelPuntuacion_GotFocus(object sender, System.EventArgs e) {
			
		}
		/// <summary>
		/// Moves the cursor one cell down inside the level's range. The move is ignored unless a
		/// board is showing, a game is running and the cursor cell has a Tag.
		/// </summary>
		private void CursorAbajo(){
			try{
				if (fondoInicial.Visible == false && finJuego == false && casillaActiva.Tag != null){
					casilla cas = (casilla)casillaActiva.Tag ;

					// While a path is open the cursor stops at the bottom edge, and pressing
					// against the edge drops any pending confirmation.
					if (casColorActual != null){
						if (cas.devj() < juego[dificultadActual].getFinJ()){
							EjecutarJugada(cas.devi(),cas.devj()+1) ;
						}else{
							esperandoConfirmacion2 = false ;
						}
					}else{
						if (cas.devj() < juego[dificultadActual].getFinJ()){
							EjecutarJugada(cas.devi(),cas.devj()+1) ;
						}else if (cas.devj() == juego[dificultadActual].getFinJ()){
							EjecutarJugada(cas.devi(),juego[dificultadActual].getInicioJ()) ;
						}		
					}
				}
			}catch(Exception ex){
				MessageBox.Show(ex.ToString(),"Error en casillaAbajo()");
			}
		}
		
		/// <summary>
		/// Mirror of CursorAbajo upward: it stops at getInicioJ while a path is open, and otherwise
		/// wraps to getFinJ.
		/// </summary>
		private void CursorArriba(){
			try{
				if (fondoInicial.Visible == false && finJuego == false && casillaActiva.Tag != null){
					casilla cas = (casilla)casillaActiva.Tag ;

					if (casColorActual != null){
						if (cas.devj() > juego[dificultadActual].getInicioJ()){
							EjecutarJugada(cas.devi(),cas.devj()-1) ;
						}else{
							esperandoConfirmacion2 = false ;
						}
					}else{
						if (cas.devj() > juego[dificultadActual].getInicioJ()){
							EjecutarJugada(cas.devi(),cas.devj()-1) ;
						}else if (cas.devj() == juego[dificultadActual].getInicioJ()){
							EjecutarJugada(cas.devi(),juego[dificultadActual].getFinJ()) ;
						}
					}
				}
			}catch(Exception ex){
				MessageBox.Show(ex.ToString(),"Error en casillaArriba()");
			}
		}
		
		/// <summary>
		/// Mirror of CursorAbajo along i: it stops at getFinI while a path is open, and otherwise
		/// wraps to getInicioI.
		/// </summary>
		private void CursorDerecha(){
			try{
				if (fondoInicial.Visible == false && finJuego == false && casillaActiva.Tag != null){
					casilla cas = (casilla)casillaActiva.Tag ;
					if (casColorActual != null){
						if (cas.devi() < juego[dificultadActual].getFinI()){
							EjecutarJugada(cas.devi()+1,cas.devj()) ;
						}else{
							esperandoConfirmacion2 = false ;
						}
					}else{
						if (cas.devi() < juego[dificultadActual].getFinI()){
							EjecutarJugada(cas.devi()+1,cas.devj()) ;
						}else if (cas.devi() == juego[dificultadActual].getFinI()){
							EjecutarJugada(juego[dificultadActual].getInicioI(),cas.devj()) ;
						}
									
					}
				}
			}catch(Exception ex){
				MessageBox.Show(ex.ToString(),"Error en casillaDerecha()");
			}
		}
		
		/// <summary>
		/// Mirror of CursorDerecha leftward: it stops at getInicioI while a path is open, and
		/// otherwise wraps to getFinI.
		/// </summary>
		private void CursorIzquierda(){
			try{
				if (fondoInicial.Visible == false && finJuego == false && casillaActiva.Tag != null){
					casilla cas = (casilla)casillaActiva.Tag ;
					
					if (casColorActual != null){
						if (cas.devi() > juego[dificultadActual].getInicioI()){
							EjecutarJugada(cas.devi()-1,cas.devj()) ;
						}else{
							esperandoConfirmacion2 = false ;
						}
					}else{
						if (cas.devi() > juego[dificultadActual].getInicioI()){
							EjecutarJugada(cas.devi()-1,cas.devj()) ;
						}else if (cas.devi() == juego[dificultadActual].getInicioI()){
							EjecutarJugada(juego[dificultadActual].getFinI(),cas.devj()) ;
						}
									
					}
				}
			}catch(Exception ex){
				MessageBox.Show(ex.ToString(),"Error en casillaIzquierda()");
			}
		}

		/// <summary>
		/// Erases the open path. It pops every cell except the bottom one, resetting each cell's
		/// number to 0 and drawing it blank, then redraws the starting endpoint and its pair at
		/// rest. On an empty stack Pop throws, and the catch shows the message.
		/// </summary>
		private void BorrarJugadaActual(){
			try{
				casilla auxCasilla ;
				while (pilaCasillas.Count >1){
					auxCasilla = pilaCasillas.Pop() ;
					casilla aux1 = (casilla)casillas[auxCasilla.devi(),auxCasilla.devj()].Tag;
					// The number is reset on the casilla held in the grid's Tag, which is the
					// object that EjecutarJugada inspects.
					aux1.modificarNumColor(0) ;
					casillas[auxCasilla.devi(),auxCasilla.devj()].Image = imageList1.Images[4] ;
				}
				auxCasilla = pilaCasillas.Pop();
				casillas[auxCasilla.devi(),auxCasilla.devj()].Image = coloresAsignados[auxCasilla.devNumColor()-1].Images[0];
				CambiarImagenColor(auxCasilla,coloresAsignados[auxCasilla.devNumColor()-1].Images[0]) ;
			}catch(Exception ex){
				MessageBox.Show(ex.ToString(),"Error en BorrarJugadaActual()");
			}
		}

		/// <summary>
		/// Empieza una partida nueva: puntos, tiempo extra y tableros usados a cero, y cierra el
		/// marcador, la entrada del nombre o el Salon de la Fama que hubiera abiertos.
		/// </summary>
		private void InicializarVariables(){
			puntos = 0 ;
			tiempoExtra = 0 ;
			usandoTiempoExtra = false ;
			panelesUsados.Clear() ;
			// Each of these timers may still be null if it has never been created.
			foreach (System.Windows.Forms.Timer timer in new System.Windows.Forms.Timer[]{timer4,timer5,timer7}){
				if (timer != null){
					timer.Enabled = false ;
				}
			}
			RellenarFondo() ;
			teclaPulsada = false ;
			pidiendoPulsarTeclaPuntuacion = false ;
			pidiendoPulsarTeclaHOF = false ;
			mostrandoHOF = false ;
			timer3HOF = false ;
			timer4HOF = false ;
			finJuego = false ;
		}

		/// <summary>
		/// Pone en marcha el reloj de un tablero. En practica cuenta hacia arriba desde 0 y en
		/// desafio hacia abajo desde el tiempo del nivel. timer3 empieza parado; EventoTimer lo
		/// enciende en topeTimer2, y su intervalo gasta el bonus a la vez que el reloj llega a 0.
		/// </summary>
		private void InicializarTimers(){
			if (timer1 != null){
				// The old timer is disposed before it is replaced, so its Tick handler stops
				// firing.
				timer1.Dispose() ;
			}
			timer1 = new System.Windows.Forms.Timer() ;
			timer1.Tick += new System.EventHandler(EventoTimer) ;
			// The clock ticks every 100 ms; EventoTimer counts those ticks.
			timer1.Interval = 100 ;
			if (timer3 != null){
				timer3.Dispose() ;
			}
			timer3 = new System.Windows.Forms.Timer() ;
			timer3.Tick += new System.EventHandler(EventoTimer3) ;
			tickTimer = 0 ;
			bonus = juego[dificultadActual].getBonus() ;
			// Example: a level time of 80 puts contadorTimer1 at 0 in practice and at 80 in a
			// challenge.
			if (tipoJuego == _JUEGOPRACTICAR){
				contadorTimer1 = 0 ;
			}else{
				contadorTimer1 = juego[dificultadActual].getTiempo() ;
			}
			topeTimer2 = juego[dificultadActual].getTiempo() / 2 ;
			// Integer arithmetic from left to right: a level time of 80 gives topeTimer2 40, and
			// with a bonus of 40 the interval is 40*1000/40 = 1000 ms. A bonus of 0 would throw
			// DivideByZeroException.
			timer3.Interval = topeTimer2 * 1000 / bonus ;
			timer1.Enabled = true ;
		}

		private void InicializarLabels(){
			labelPuntos.Text = puntos.ToString() ;
			labelBonus.Text = bonus.ToString() ;
			labelTiempoE.Text = tiempoExtra.ToString() ;
			labelDificultad.Text = juego[dificultadActual].getDificultad(idiomaEspaniol) ;
			// Clock image 2 is the normal clock; the image 1 that CargarPartida sets is shown only
			// while extra time is in use.
			pictureBoxReloj.Image = imageList1.Images[2] ;
			// Clears any leftover confirmation prompt from the previous board.
			labelConfirmar.Text = "" ;
		}

		/// <summary>
		/// Dibuja un tablero del nivel actual en su rango de casillas. Uno nuevo (cargada false) se
		/// escoge al azar entre los no usados y empieza sin jugadas; uno cargado es el numero
		/// numeroPanel y conserva las jugadas leidas del archivo.
		/// </summary>
		private void GenerarTablero(bool cargada, int numeroPanel){
			try{
				difJuego dif = juego[dificultadActual] ;
				if (cargada == false){
					// Once every board of the level has been dealt, the list restarts, so boards
					// repeat only after all have been seen.
					if (panelesUsados.Count >= paneles.numeroPaneles(dificultadActual)){
						panelesUsados.Clear() ;
					}
					// This loop ends because at least one board is unused after the check above.
					do{
						numeroPanel = aleatorio.Next(paneles.numeroPaneles(dificultadActual)) ;
					}while (panelesUsados.Contains(numeroPanel)) ;
					panelesUsados.Add(numeroPanel) ;
					arrayJugadas = new casilla[7][] ;
					pilaCasillas.Clear() ;
					casColorActual = null ;
					esperandoConfirmacion1 = false ;
					esperandoConfirmacion2 = false ;
					esperandoConfirmacion3 = false ;
					coordenadaI = dif.getInicioI() ;
					coordenadaJ = dif.getInicioJ() ;
				}
				// Recounted from arrayJugadas, so a loaded board counts the paths that were joined
				// in the file and a new board starts at 0.
				coloresResueltos = 0 ;
				for (int c = 0; c < 7; c++){
					if (arrayJugadas[c] != null){
						coloresResueltos++ ;
					}
				}
				for (int i = 0; i < 11; i++){
					for (int j = 0; j < 8; j++){
						// Cells outside the level's range are drawn with image 3 and disabled, so
						// mouse clicks only reach playable cells.
						bool dentro = i >= dif.getInicioI() && i <= dif.getFinI() && j >= dif.getInicioJ() && j <= dif.getFinJ() ;
						casillas[i,j].Tag = new casilla(i,j,0) ;
						casillas[i,j].Image = imageList1.Images[dentro ? 4 : 3] ;
						casillas[i,j].Enabled = dentro ;
					}
				}
				// Layout cells are relative to the level origin. Example: with the origin at
				// (2,1), a layout cell (1,3) lands on casillas[3,4] and gets an absolute-position
				// Tag with the layout's color.
				foreach (casilla cas in paneles.devolverPanel(dificultadActual,numeroPanel)){
					int i = dif.getInicioI() + cas.devi() ;
					int j = dif.getInicioJ() + cas.devj() ;
					casillas[i,j].Tag = new casilla(i,j,cas.devNumColor()) ;
					casillas[i,j].Image = coloresAsignados[cas.devNumColor()-1].Images[0] ;
				}
				// On a load, coordenadaI and coordenadaJ already hold the saved cursor position.
				casillaActiva = casillas[coordenadaI,coordenadaJ] ;
				PintarCasillaActiva(coordenadaI,coordenadaJ) ;
				fondoInicial.Visible = false ;
				menuItem10.Enabled = true ;
				fondoPanelJuego.SendToBack() ;
				labelGAMEOVER.SendToBack() ;
				panel1.Focus() ;
			}catch(Exception ex){
				MessageBox.Show(ex.ToString(),"Error en GenerarTablero()");
			}
		}

		/// <summary>
		/// Lleva el marco del cursor (las cuatro barras) alrededor de casillas[i,j].
		/// </summary>
		private void PintarCasillaActiva(int i, int j){
			Point p = casillas[i,j].Location ;
			// The N and O bars share the cell's top-left corner; the S and E bars sit 18 pixels
			// below it and 18 pixels to its right.
			casillaActivaN.Location = p ;
			casillaActivaO.Location = p ;
			casillaActivaS.Location = new Point(p.X,p.Y+18) ;
			casillaActivaE.Location = new Point(p.X+18,p.Y) ;
		}

		/// <summary>
		/// Finds pb in the grid by a linear search. On success i and j hold its position; on
		/// failure the method returns false with i at 11 and j at 0.
		/// </summary>
		private bool EncontrarIndicesPcBox(PictureBox pb, out int i, out int j){
			for (i = 0; i < 11; i++){
				for (j = 0; j < 8; j++){
					if (casillas[i,j] == pb){
						return true ;
					}
				}
			}
			j = 0 ;
			return false ;
		}

		/// <summary>
		/// Pone img en los dos extremos del color de cas.
		/// </summary>
		private void CambiarImagenColor(casilla cas, Image img){
			// All 88 cells are scanned, and a match needs the exact number. Endpoints hold 1 to 7
			// and path cells hold 11 to 17, so an endpoint argument repaints just the two
			// endpoints of its color.
			foreach (PictureBox pb in casillas){
				if (pb.Tag != null && ((casilla)pb.Tag).devNumColor() == cas.devNumColor()){
					pb.Image = img ;
				}
			}
		}

		/// <summary>
		/// Mueve el cursor a la casilla (i,j). Sin camino abierto solo mueve. Con camino abierto:
		/// una casilla vacia lo alarga, la anterior a la cabeza lo acorta, el otro extremo del color
		/// lo une, y una casilla de otro camino unido pide confirmacion (esperandoConfirmacion2) y,
		/// al repetir el movimiento, borra ese camino y sigue por ella. Lo demas no se mueve.
		/// </summary>
		private void EjecutarJugada(int i, int j){
			try{
				// With no open path every move is allowed; with one, only the branches below that
				// set mover let the cursor follow.
				bool mover = casColorActual == null ;
				bool preguntando = false ;
				bool unida = false ;
				// Any move clears these two flags; esperandoConfirmacion2 is cleared further down
				// unless this move asks for confirmation.
				esperandoConfirmacion1 = false ;
				esperandoConfirmacion3 = false ;
				casilla destino = (casilla)casillas[i,j].Tag ;
				if (casColorActual != null){
					int color = casColorActual.devNumColor() ;
					// pila[0] es la cabeza del camino y pila[1] la casilla anterior.
					casilla[] pila = pilaCasillas.ToArray() ;
					// The second move onto the same foreign cell erases that path. Example: while
					// green (color 1) is open, a cell numbered 12 belongs to red, so the path of
					// color 12-10 = 2 is erased. That sets the cell's number to 0, and the next
					// branch extends the green path into it.
					if (esperandoConfirmacion2 && casAux.devi() == i && casAux.devj() == j){
						BorrarJugada(destino.devNumColor()-10) ;
						coloresResueltos-- ;
					}
					// An empty cell is marked with 10 plus the open color and becomes the new
					// head.
					if (destino.devNumColor() == 0){
						destino.modificarNumColor(10+color) ;
						pilaCasillas.Push(destino) ;
						casillas[i,j].Image = imageList1.Images[0] ;
						mover = true ;
					}else if (pila.Length > 1 && pila[1].devi() == i && pila[1].devj() == j){
						casilla cabeza = pilaCasillas.Pop() ;
						((casilla)casillas[cabeza.devi(),cabeza.devj()].Tag).modificarNumColor(0) ;
						casillas[cabeza.devi(),cabeza.devj()].Image = imageList1.Images[4] ;
						mover = true ;
					}else if (destino.devNumColor() == color && (casColorActual.devi() != i || casColorActual.devj() != j)){
						pilaCasillas.Push(destino) ;
						casilla[] jugada = pilaCasillas.ToArray() ;
						// ToArray lists the head first, and reversing it gives the layout that
						// BorrarJugada and DibujarJugadasTrasCarga expect: the starting endpoint
						// at 0 and the reached endpoint last.
						Array.Reverse(jugada) ;
						arrayJugadas[color-1] = jugada ;
						for (int k = 1; k < jugada.Length-1; k++){
							casillas[jugada[k].devi(),jugada[k].devj()].Image = coloresAsignados[color-1].Images[2] ;
						}
						CambiarImagenColor(destino,coloresAsignados[color-1].Images[1]) ;
						pilaCasillas.Clear() ;
						casColorActual = null ;
						coloresResueltos++ ;
						mover = true ;
						unida = true ;
					}else if (destino.devNumColor() > 10 && destino.devNumColor() != 10+color){
						esperandoConfirmacion2 = true ;
						casAux = destino ;
						preguntando = true ;
						string pathSound = System.IO.Path.Combine(pathDir,_PATHSONIDO4) ;
						Sound sound = new Sound(pathSound) ;
						sound.Play() ;
					}
				}
				if (preguntando == false){
					esperandoConfirmacion2 = false ;
				}
				if (mover){
					casillaActiva = casillas[i,j] ;
					PintarCasillaActiva(i,j) ;
				}
				// Con todos los colores del tablero unidos se gana el tablero.
				if (unida && coloresResueltos == paneles.devolverPanel(dificultadActual,panelesUsados[panelesUsados.Count-1]).Count / 2){
					if (tipoJuego == _JUEGOPRACTICAR){
						// Practice deals a fresh board at once with a new clock, keeping the score
						// and the level.
						InicializarTimers() ;
						GenerarTablero(false,0) ;
					}else{
						timer1.Enabled = false ;
						timer3.Enabled = false ;
						// Whatever remains on the countdown becomes extra time, added to the
						// running total unless extra time was already in use.
						if (usandoTiempoExtra){
							tiempoExtra = contadorTimer1 ;
						}else{
							tiempoExtra += contadorTimer1 ;
						}
						menuItem10.Enabled = false ;
						teclaPulsada = false ;
						labelMarcadorPuntuacion.Text = textoLabelPuntuacion+": "+puntos ;
						labelMarcadorBonus.Text = " Bonus: "+bonus ;
						labelMarcadorTiempo.Text = labelTextoTiempoE.Text+tiempoExtra ;
						labelMarcadorNivel.Text = textoLabelNivel+": "+juego[dificultadActual].getDificultad(idiomaEspaniol) ;
						PasarPanelPuntuacionAdelante() ;
						string pathSound = System.IO.Path.Combine(pathDir,_PATHSONIDO7) ;
						Sound sound = new Sound(pathSound) ;
						sound.Play() ;
						// The score panel animation runs on a new timer4 at 50 ms.
						timer4 = new System.Windows.Forms.Timer() ;
						timer4.Tick += new System.EventHandler(EventoTimer4) ;
						timer4.Interval = 50 ;
						timer4.Enabled = true ;
					}
				}
			}catch(Exception ex){
				MessageBox.Show(ex.ToString(),"Error en EjecutarJugada()");
			}
		}

		/// <summary>
		/// Borra el camino unido del color numColor: vacia sus casillas interiores y deja sus
		/// extremos en reposo.
		/// </summary>
		private void BorrarJugada(int numColor){
			casilla[] jugada = arrayJugadas[numColor-1] ;
			// Only the inner cells are emptied, because the endpoints belong to the board layout.
			for (int k = 1; k < jugada.Length-1; k++){
				((casilla)casillas[jugada[k].devi(),jugada[k].devj()].Tag).modificarNumColor(0) ;
				casillas[jugada[k].devi(),jugada[k].devj()].Image = imageList1.Images[4] ;
			}
			CambiarImagenColor(jugada[0],coloresAsignados[numColor-1].Images[0]) ;
			arrayJugadas[numColor-1] = null ;
		}

		/// <summary>
		/// Busca cas en los caminos unidos: p es el camino y q su posicion en el.
		/// </summary>
		private bool EstaEnJugadas(casilla cas, ref int p, ref int q){
			// On false, p ends at 7, and q holds the length of the last joined path scanned, or is
			// unchanged if none is joined.
			for (p = 0; p < 7; p++){
				if (arrayJugadas[p] != null){
					for (q = 0; q < arrayJugadas[p].Length; q++){
						if (arrayJugadas[p][q].devi() == cas.devi() && arrayJugadas[p][q].devj() == cas.devj()){
							return true ;
						}
					}
				}
			}
			return false ;
		}

		/// <summary>
		/// Vuelve a abrir el camino p hasta su casilla q como el camino que se esta dibujando; las
		/// casillas que venian despues se vacian.
		/// </summary>
		private void VolverAJugada(int p, int q){
			casilla[] jugada = arrayJugadas[p] ;
			arrayJugadas[p] = null ;
			pilaCasillas.Clear() ;
			// Cells up to q are pushed in path order, so the starting endpoint is at the bottom
			// and cell q becomes the head. Cells after q are emptied, except the final endpoint,
			// which keeps its number.
			for (int k = 0; k < jugada.Length; k++){
				casilla cas = (casilla)casillas[jugada[k].devi(),jugada[k].devj()].Tag ;
				if (k <= q){
					pilaCasillas.Push(cas) ;
					if (k > 0){
						casillas[cas.devi(),cas.devj()].Image = imageList1.Images[0] ;
					}
				}else if (k < jugada.Length-1){
					cas.modificarNumColor(0) ;
					casillas[cas.devi(),cas.devj()].Image = imageList1.Images[4] ;
				}
			}
			// The open path's start is taken from the grid Tag of the path's first cell, the same
			// object that the grid holds.
			casColorActual = (casilla)casillas[jugada[0].devi(),jugada[0].devj()].Tag ;
		}

		private void PasarPanelPuntuacionAdelante(){
			panelPuntuacion.Visible = true ;
			panelPuntuacion.BringToFront() ;
			fondoPanelPuntuacion.BringToFront() ;
			labelMarcadorPuntuacion.BringToFront() ;
			labelMarcadorBonus.BringToFront() ;
			labelMarcadorTiempo.BringToFront() ;
			labelMarcadorNivel.BringToFront() ;
			// Button image 0 is shown and the button is enabled, so the player can dismiss the
			// score panel.
			pictureBotonMarcador.Image = imageListBoton.Images[0] ;
			pictureBotonMarcador.Enabled = true ;
			pictureBotonMarcador.BringToFront() ;
		}

		/// <summary>
		/// Deja el panel del tablero como al empezar un tablero: el fondo y el GAME OVER detras y el
		/// panel de puntuacion oculto.
		/// </summary>
		private void RellenarFondo(){
			fondoPanelJuego.SendToBack() ;
			labelGAMEOVER.SendToBack() ;
			panelPuntuacion.SendToBack() ;
			panelPuntuacion.Visible = false ;
		}

		private void PonerCasillasBlanco(){
			foreach (PictureBox pb in casillas){
				// Every one of the 88 cells gets the empty-cell image, including those outside the
				// level's range.
				pb.Image = imageList1.Images[4] ;
			}
		}

		/// <summary>
		/// Fin de una partida de desafio: con puntos para el Salon de la Fama pide el nombre; si no,
		/// vuelve la imagen de inicio.
		/// </summary>
		private void TerminarPartida(){
			// The score must beat the tenth entry strictly; a tie with it does not enter the Hall
			// of Fame.
			if (puntos > listaHOF[9].devPuntuacion()){
				panelPuntuacion.Visible = true ;
				panelPuntuacion.BringToFront() ;
				fondoPanelPuntuacion.BringToFront() ;
				labelEscribirHof.BringToFront() ;
				txtEscribirHof.BringToFront() ;
				txtEscribirHof.Text = "" ;
				finTeclasHOF = false ;
				mostrandoHOF = true ;
				if (timer5 != null){
					timer5.Dispose() ;
				}
				// A new timer5 is made each time, after disposing the old one, so only one
				// name-entry timer ticks.
				timer5 = new System.Windows.Forms.Timer() ;
				timer5.Tick += new System.EventHandler(EventoTimer5) ;
				timer5.Interval = 100 ;
				timer5.Enabled = true ;
				txtEscribirHof.Focus() ;
			}else{
				fondoInicial.Visible = true ;
				menuItem10.Enabled = false ;
			}
		}

		/// <summary>
		/// Pone (puntos, nombre) en su puesto del Salon de la Fama, baja los de detras, deja diez y
		/// lo guarda. Con empate, el que ya estaba queda delante.
		/// </summary>
		private void EscribirEnElHof(string nombre){
			try{
				int puesto = 10 ;
				// Walks up from the bottom while the new score is higher. Example: with scores
				// 900, 800, 700, 600, 500, 400, 300, 200, 100, 50 and 500 points, puesto drops
				// from 10 to 5, so the new entry goes in just after the existing 500.
				while (puesto > 0 && puntos > listaHOF[puesto-1].devPuntuacion()){
					puesto-- ;
				}
				if (puesto < 10){
					listaHOF.Insert(puesto,new entradaHOF(puntos,nombre)) ;
					// The insert made eleven entries; removing index 10 drops the old tenth.
					listaHOF.RemoveAt(10) ;
					// The file is rewritten in the score-then-name pairs that the constructor
					// reads.
					StreamWriter sw = new StreamWriter(System.IO.Path.Combine(pathDir,_PATHHOF),false) ;
					foreach (entradaHOF entrada in listaHOF){
						sw.WriteLine(entrada.devPuntuacion().ToString()) ;
						sw.WriteLine(entrada.devNombre()) ;
					}
					sw.Close() ;
				}
			}catch(Exception ex){
				MessageBox.Show(ex.ToString(),"Error en EscribirEnElHof()");
			}
		}

		/// <summary>
		/// Para lo que este en marcha y enseña el Salon de la Fama. timer3HOF y timer4HOF recuerdan
		/// si el bonus o el marcador estaban corriendo, para que EventoTimer8 los siga al cerrar.
		/// </summary>
		private void MenuHOF(object sender, System.EventArgs e) {
			if (timer1 != null){
				timer1.Enabled = false ;
			}
			if (timer3 != null && timer3.Enabled){
				timer3.Enabled = false ;
				timer3HOF = true ;
			}
			if (timer4 != null && timer4.Enabled){
				timer4.Enabled = false ;
				timer4HOF = true ;
			}
			mostrandoHOF = true ;
			InicioHoF() ;
		}

		/// <summary>
		/// Opens the score panel behind the Hall of Fame heading and starts timer7 at 20 ms with
		/// EventoTimer7. MostrarHoF later replaces this timer, so it must run after this method has
		/// created it.
		/// </summary>
		private void InicioHoF(){
			panelPuntuacion.Visible = true ;
			panelPuntuacion.BringToFront() ;
			fondoPanelPuntuacion.BringToFront() ;
			labelHOF.BringToFront() ;
			contadorTimer7 = 0 ;
			if (timer7 != null){
				timer7.Dispose() ;
			}
			timer7 = new System.Windows.Forms.Timer() ;
			timer7.Tick += new System.EventHandler(EventoTimer7) ;
			timer7.Interval = 20 ;
			timer7.Enabled = true ;
		}

		/// <summary>
		/// Escribe las diez entradas en sus labels, en el sitio desde el que EventoTimer8 las
		/// desliza, y arranca esa animacion.
		/// </summary>
		private void MostrarHoF(){
			labelsHOF[0].BringToFront() ;
			for (int n = 0; n < 10; n++){
				labelsHOF[n+1].Text = listaHOF[n].devNombre() ;
				// Names start at x 40 and scores at x 157, keeping each label's own y, so
				// EventoTimer8 always slides them from the same place.
				labelsHOF[n+1].Location = new Point(40,labelsHOF[n+1].Location.Y) ;
				labelsHOF[n+1].BringToFront() ;
				labelsPuntosHOF[n].Text = listaHOF[n].devPuntuacion().ToString() ;
				labelsPuntosHOF[n].Location = new Point(157,labelsPuntosHOF[n].Location.Y) ;
				labelsPuntosHOF[n].BringToFront() ;
			}
			contadorTimer7 = 0 ;
			// The running timer7 is disposed and a new one is created with the EventoTimer8
			// handler; this call needs timer7 to be non-null.
			timer7.Dispose() ;
			timer7 = new System.Windows.Forms.Timer() ;
			timer7.Tick += new System.EventHandler(EventoTimer8) ;
			timer7.Interval = 20 ;
			timer7.Enabled = true ;
		}

		/// <summary>
		/// Cada hueco enseña si su archivo existe (Tag true) o no, en el idioma escogido.
		/// </summary>
		private void VerPartidasGuardadas(){
			PictureBox[] huecos = {pictureGuardar1,pictureGuardar2,pictureGuardar3,pictureGuardar4,pictureGuardar5} ;
			string[] rutas = {_PATHSAVE1,_PATHSAVE2,_PATHSAVE3,_PATHSAVE4,_PATHSAVE5} ;
			for (int n = 0; n < 5; n++){
				bool guardada = System.IO.File.Exists(System.IO.Path.Combine(pathDir,rutas[n])) ;
				// Example: slot 3 (n = 2) with no file, in English (idiomaEspaniol 0), gets 8 + 2
				// + 0 = 10, the same empty picture that ClickPartidaGuardada3 uses.
				huecos[n].Image = imageListGuardar.Images[4*n + (guardada ? 0 : 2) + idiomaEspaniol] ;
				huecos[n].Tag = guardada ;
			}
		}

		private void MenuCerrarAplicacion(object sender, System.EventArgs e) {
			// Closing the main form ends the application.
			this.Close() ;
		}
		
	}
}

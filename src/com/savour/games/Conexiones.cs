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
		/// <summary>
		/// Each line of the language file sets one text, in the fixed order below, using the text
		/// before the first '-'. A line without '-' makes Substring(0,-1) throw. A file with too
		/// few lines makes ReadLine return null. Either way, the texts from that line on keep their
		/// old values.
		/// </summary>
		private void cambiarIdioma(){
			try{
				string rutaIdioma = System.IO.Path.Combine(pathDir,_PATHIDIOMA) ;
				if (System.IO.File.Exists(rutaIdioma) == true){
					// These two panels are switched as soon as the file exists, before any line is
					// read.
					fondoPanelAcercaDe.Visible = false ;
					fondoAcercaDeIng.Visible =  true ;
					System.IO.StreamReader sr  = new StreamReader(rutaIdioma,System.Text.Encoding.ASCII ) ;
					string cadena = sr.ReadLine();
					mnuClear.Text = cadena.Substring(0,cadena.IndexOf('-')) ;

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
					System.Windows.Forms.MessageBox.Show("Language file didn't find","Error");
				}

			}catch (Exception ex2){
				MessageBox.Show(ex2.Message.ToString(),"Error en cambiarIdioma()");
			}
		}


		/// <summary>
		/// timer1 is paused while the panel is open and resumed when it is closed.
		/// </summary>
		private void MenuAcercaDe(object sender, System.EventArgs e) {
			PasarPanelAcercaDeAdelante() ;
			if (timer1 != null){
				timer1.Enabled = false ;
			}
		}
		
		private void MenuComoJugar(object sender, System.EventArgs e) {
			string rutaOnlineUsage  = System.IO.Path.Combine(pathDir,_PATHHOWTO); 
			System.Diagnostics.Process.Start("IExplore.exe",rutaOnlineUsage  ) ;
		}
			
		private void MenuCargarPartida(object sender, System.EventArgs e) {
			salvar = false ;
			PasarPanelGuardarAdelante();
			if (timer1 != null){
				timer1.Enabled = false ;
			}
		}

		private void CargarNumeroPartida(string rutaPartida){
			try{
				string mensaje = textoMensajeCargarPartida ;
				// Drops everything up to the first '&' mnemonic marker; for example, "&Cargar"
				// gives "Cargar". Without an '&', IndexOf gives -1, so the whole text is used.
				string titulo = menuItem11.Text.Substring(menuItem11.Text.IndexOf('&')+1) ;
				System.Windows.Forms.MessageBoxButtons botones = System.Windows.Forms.MessageBoxButtons.YesNo ;
				DialogResult res ;
				// The confirmation is only asked when a game is still running.
				if (timer1 == null || finJuego == true){
					res = System.Windows.Forms.DialogResult.Yes ;
				}else{
					res = System.Windows.Forms.MessageBox.Show(mensaje,titulo , botones,System.Windows.Forms.MessageBoxIcon.Question ,System.Windows.Forms.MessageBoxDefaultButton.Button1);
				}
			
				if (res== DialogResult.Yes){
					string rutaArchivoAGuardar = System.IO.Path.Combine(pathDir,rutaPartida) ;
					if (System.IO.File.Exists(rutaArchivoAGuardar) == true){
						// Save slots only hold challenge games, because MenuGuardarPartida refuses
						// practice mode.
						tipoJuego = _JUEGODESAFIO ;
						InicializarVariables();
						InicializarTimers();
						InicializarLabels();
						// The timer stays off while the loaded data replaces the freshly
						// initialised values and the board is redrawn. It is re-enabled at line
						// 181.
						timer1.Enabled = false ;
				
						CargarDatosPartida(rutaPartida);
						CargarPartida();
				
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
			if (timer1 != null){
				timer1.Enabled = true ;
			}
		}
		
		private void CerrarGuardar(object sender, System.EventArgs e) {
			PasarPanelGuardarAtras() ;
			if (timer1 != null){
				timer1.Enabled = true ;
			}
		}
		
		private void PasarPanelAcercaDeAdelante(){
			panelAcercaDe.BringToFront() ;
			botonCerrarAcercaDe.BringToFront() ;
			botonWebAcercaDe.BringToFront() ;
			panelAcercaDe.Visible = true ;
		}
		
		private void PasarPanelAcercaDeAtras(){
			panelAcercaDe.SendToBack() ;
		}
		
		private void PasarPanelGuardarAdelante(){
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
		

		/// <summary>
		/// salvar tells the slot click handlers whether to save or load.
		/// </summary>
		private void MenuGuardarPartida(object sender, System.EventArgs e) {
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
		/// In save mode (salvar true) a full slot asks before overwriting. In load mode only a full
		/// slot reacts. Tag must already hold a bool, because unboxing a null Tag throws.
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
						// Each slot owns four consecutive images offset by idiomaEspaniol: base
						// 4·(slot−1) when saved and base+2 when emptied. For example, slot 3 uses
						// 8 and 10.
						pictureGuardar1.Image = imageListGuardar.Images[0 + idiomaEspaniol] ;
						pictureGuardar1.Tag = true ;
					}
				}
				
			}else{
				if ((bool)pictureGuardar1.Tag == true){
					CargarNumeroPartida(_PATHSAVE1) ;
					pictureGuardar1.Image = imageListGuardar.Images[2+idiomaEspaniol] ;
					pictureGuardar1.Tag = false ;
				}
			}
		}
		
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
					pictureGuardar2.Image = imageListGuardar.Images[6+idiomaEspaniol] ;
					pictureGuardar2.Tag = false ;
				}
			}
		}
		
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
					pictureGuardar3.Image = imageListGuardar.Images[10+idiomaEspaniol] ;
					pictureGuardar3.Tag = false ;
				}
			}
		}
		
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
					pictureGuardar4.Image = imageListGuardar.Images[14+idiomaEspaniol] ;
					pictureGuardar4.Tag = false ;
				}
			}
		}
		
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
					pictureGuardar5.Image = imageListGuardar.Images[18+idiomaEspaniol] ;
					pictureGuardar5.Tag = false ;
				}
			}
		}
		
		/// <summary>
		/// Reverses pilaCasillas in place. CopyTo fills the array in pop order (top first), and
		/// pushing a[0] first puts the old top at the bottom. Example: a stack popping T,M,B gives
		/// [T,M,B] and then pops B,M,T.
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
		/// Parses "a-b_c" into casilla(a,b,c); for example, "3-5_2" gives casilla(3,5,2). The '-'
		/// must come before the '_'. Save files are read back through this method, so
		/// casilla.ToString must produce the same shape.
		/// </summary>
		private casilla StringToCasilla(string cadena){
			casilla cas ;
			int a = int.Parse(cadena.Substring(0,cadena.IndexOf('-')));
			int b = int.Parse(cadena.Substring(cadena.IndexOf('-')+1, cadena.IndexOf('_') - cadena.IndexOf('-')-1 ));
			int c = int.Parse(cadena.Substring(cadena.IndexOf('_')+1));
			cas = new casilla(a,b,c);
			return cas;
		}

		/// <summary>
		/// Entry 0 of each stored path gives its colour, which is 1-based: colour n uses
		/// coloresAsignados[n-1]. Every stored path needs at least one entry.
		/// </summary>
		private void DibujarJugadasTrasCarga(){
			try{
				casilla cas;
				for (int i = 0; i<7 ; i++){
					if (arrayJugadas[i] != null ){
						// The first and last entries are skipped; only inner cells get the path
						// image.
						for(int j = 1 ; j < (arrayJugadas[i].Length)-1; j++){
							cas = arrayJugadas[i][j];
							casillas[cas.devi(),cas.devj()].Tag = cas ;
							casillas[cas.devi(),cas.devj()].Image = coloresAsignados[arrayJugadas[i][0].devNumColor()-1].Images[2] ;
						}
						
						CambiarImagenColor(arrayJugadas[i][0],coloresAsignados[arrayJugadas[i][0].devNumColor()-1].Images[1]) ;
					}
				}
			}catch(Exception ex){
				MessageBox.Show(ex.ToString(),"Error en dibujgarJugadaTrasCarga()") ;
			}
		}

		/// <summary>
		/// The array comes from Stack.CopyTo, so it is top first. The last element is the bottom,
		/// the cell the path started from, and it gets the colour image.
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
				CambiarImagenColor(cas,coloresAsignados[cas.devNumColor()-1].Images[1]);
				

			}catch (Exception ex){
				MessageBox.Show(ex.ToString(),"Error en dibujarJugadaActualPila()");
			}
		}

		/// <summary>
		/// The order matters: the board first, then the finished paths, then the path in progress,
		/// because each step paints over the previous one.
		/// </summary>
		private void CargarPartida(){
			try{
				fondoInicial.Visible = false ;
				menuItem10.Enabled = true;
				GenerarTablero(true,panelesUsados[panelesUsados.Count-1]);
				DibujarJugadasTrasCarga();
				// DibujarJugadaActualPila indexes the last array element, so it must not get an
				// empty array.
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
		/// the exception and skips the rest, so the fields already read stay changed and the file
		/// is not deleted. bool fields are read with bool.Parse, which accepts the "True"/"False"
		/// written by bool.ToString.
		/// </summary>
		private void CargarDatosPartida(string rutaPartida){
			try{
				casColorActual = null ;
				
				arrayJugadas = new casilla[7][] ;
				pilaCasillas = new Stack<casilla>(88)    ;
				panelesUsados.Clear();
				finJuego = false ;
				string cadena ;
				int num ;
				
				string rutaPartidaGuardada = System.IO.Path.Combine(pathDir,rutaPartida) ;
				System.IO.StreamReader sr  = new StreamReader(rutaPartidaGuardada,System.Text.Encoding.ASCII ) ;
				cadena = sr.ReadLine();
				dificultadActual  = int.Parse(cadena);
				cadena = sr.ReadLine();
				// The first panel is read before the loop, so a file needs at least one panel
				// line. CargarPartida draws the last entry of this list.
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
				// progress. When the marker is present, line 508 consumes the "Inicio Pila"
				// marker. Otherwise this read has already consumed it.
				if (cadena.CompareTo("casColorActual") == 0){
					cadena = sr.ReadLine();
					casColorActual = StringToCasilla(cadena);
					cadena = sr.ReadLine();
				}
				// This is the first stack entry, or "Fin Pila" if the stack was saved empty. The
				// "Inicio Pila" text itself is never checked.
				cadena = sr.ReadLine();
				while (cadena.CompareTo("Fin Pila") != 0 ){
					pilaCasillas.Push(StringToCasilla(cadena)) ;
					cadena = sr.ReadLine();
				}
				// Pushing the file lines in order leaves the stack reversed, with the saved top at
				// the bottom. This call restores the saved order.
				InvertirPilaCasillas();
				cadena = sr.ReadLine();
				// Each block is "Color-n", its cells, then "Fin Color". n is the text after the
				// '-' and must be 0–6, because arrayJugadas has seven slots.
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
				// casAux is only written when esperandoConfirmacion2 is true, so the reader must
				// test that flag before reading it.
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
				// Setting a WinForms Timer.Interval below 1 throws, so a zero or negative value
				// here aborts the load.
				timer3.Interval  = int.Parse(cadena);
				sr.Close();
				rutaPartidaGuardada = System.IO.Path.Combine(pathDir,rutaPartida) ;
				// Loading consumes the slot, which is why the slot picture is switched to its
				// empty image after a load.
				System.IO.File.Delete(rutaPartidaGuardada);
			}catch (Exception ex){
				MessageBox.Show(ex.ToString(),"error en CargarDatosPartida()");
			}
		}
		
		/// <summary>
		/// Writes the save format read by CargarDatosPartida. It only writes when a game is running
		/// and not finished. It sets finJuego first, so saving also ends the current game and
		/// returns to the start screen.
		/// </summary>
		private void GuardarPartida(string rutaPartida){
			try{
				if ((timer1 != null) && (finJuego == false) ){
					finJuego = true;

					string rutaArchivoAGuardar = System.IO.Path.Combine(pathDir,rutaPartida) ;
					System.IO.FileStream fs = new System.IO.FileStream(rutaArchivoAGuardar,System.IO.FileMode.Create,System.IO.FileAccess.Write,System.IO.FileShare.Write); 
					fs.Close();
					if (timer1 != null){
						timer1.Enabled = false ;
					}
					if (timer3 != null){
						timer3.Enabled = false ;
					}
					rutaArchivoAGuardar = System.IO.Path.Combine(pathDir,rutaPartida) ;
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
						// casillaActiva.Tag must hold a casilla; its i/j become the cursor
						// coordinates on reload.
						casilla cas = (casilla)casillaActiva.Tag;
						sw.WriteLine(cas.devi().ToString());
						sw.WriteLine(cas.devj().ToString());
						if (casColorActual !=null){
							sw.WriteLine("casColorActual");
							sw.WriteLine(casColorActual.ToString());
						}
						sw.WriteLine("Inicio Pila");
						// Popping drains pilaCasillas, so after a save the in-memory stack is
						// empty. The file lists the stack from top to bottom.
						while (pilaCasillas.Count>0){
							sw.WriteLine(pilaCasillas.Pop().ToString());
						}
						sw.WriteLine("Fin Pila");
					int i,j;
						for (i=0;i<7;i++){
							if (arrayJugadas[i]!= null){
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
						if (esperandoConfirmacion2 == true){
							sw.WriteLine(casAux.ToString());
						}
						sw.WriteLine(esperandoConfirmacion3.ToString());
						sw.WriteLine(contadorTimer1.ToString());
						sw.WriteLine(tickTimer.ToString());
						sw.WriteLine(topeTimer2.ToString());
						sw.WriteLine(timer3.Interval.ToString());
					sw.Close();
					menuItem10.Enabled = false;
					PasarPanelGuardarAtras();
					fondoInicial.Visible = true ;

					System.Windows.Forms.MessageBox.Show(textoMensajeSalvarPartida,menuItem10.Text.Substring(menuItem10.Text.IndexOf('&')+1));
				}
			}catch(Exception ex){
				MessageBox.Show(ex.ToString(), "Error en guardarPartida()");
			}
		}
		
		private void MenuDesafio(object sender, System.EventArgs e) {
			if (PedirConfirmacion() == true){				
				tipoJuego = _JUEGODESAFIO ;
				dificultadActual = 0  ;
				InicializarVariables();
				InicializarTimers();
				InicializarLabels();	
				GenerarTablero(false,0);
			}
		}

		/// <summary>
		/// Asks only while a board is shown, and returns false only when the answer is No.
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
		/// While no path is in progress, moving past the last row wraps to the first (j == getFinJ
		/// goes to getInicioJ). While drawing, the edge stops the move and clears
		/// esperandoConfirmacion2. The bounds are inclusive.
		/// </summary>
		private void CursorAbajo(){
			try{
				if (fondoInicial.Visible == false && finJuego == false && casillaActiva.Tag != null){
					casilla cas = (casilla)casillaActiva.Tag ;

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
		/// This is the same rule as CursorAbajo, in the opposite direction.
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
		/// This is the same rule on i. i is horizontal and increases to the right.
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
		/// Pops every cell except the bottom one, clearing its colour to 0. The bottom is the
		/// starting colour cell and keeps its colour. An empty stack makes Pop throw.
		/// </summary>
		private void BorrarJugadaActual(){
			try{
				casilla auxCasilla ;
				while (pilaCasillas.Count >1){
					auxCasilla = pilaCasillas.Pop() ;
					casilla aux1 = (casilla)casillas[auxCasilla.devi(),auxCasilla.devj()].Tag;
					aux1.modificarNumColor(0) ;
					casillas[auxCasilla.devi(),auxCasilla.devj()].Tag = aux1 ;
					casillas[auxCasilla.devi(),auxCasilla.devj()].Image = imageList1.Images[4] ;
				}
				auxCasilla = pilaCasillas.Pop();
				casillas[auxCasilla.devi(),auxCasilla.devj()].Image = coloresAsignados[auxCasilla.devNumColor()-1].Images[0];
				CambiarImagenColor(auxCasilla,coloresAsignados[auxCasilla.devNumColor()-1].Images[0]) ;
			}catch(Exception ex){
				MessageBox.Show(ex.ToString(),"Error en BorrarJugadaActual()");
			}
		}
		
	}
}

/*
 * Drives the puzzle board form from the keyboard and from several WinForms timers. Arrow keys move
 * a cursor, and Return selects a cell: it starts a colour path, closes it, or erases it after a
 * second press. A ticking handler counts time up in practice mode or down in challenge mode,
 * grants extra time once and ends the game when time and bonus both reach zero. Other handlers
 * animate the game-over and hall-of-fame screens, move bonus into points between boards, and hide
 * the volume bar after a delay. Shared flags such as finJuego, mostrandoHOF,
 * pidiendoPulsarTeclaPuntuacion and teclaPulsada decide whether a key drives the board or only
 * acknowledges a screen.
 */
using System;
using System.Drawing;
using System.Windows.Forms;

namespace com.savour.games
{
	public partial class Conexiones : System.Windows.Forms.Form
	{
		private void PulsarCasilla(){
			try{
				if(!finJuego){
					casilla casillaA;
					int posicionI=0;
					int posicionJ=0;
					if(casillaActiva.Tag!=null){
						casillaA=(casilla) casillaActiva.Tag;
						if(casColorActual==null){
							// Numbers 1 to 9 are endpoint colours that index coloresAsignados and
							// arrayJugadas at number minus one, so colour 3 uses slot 2.
							if(casillaA.devNumColor()>0 && casillaA.devNumColor()<10){
								// With no path stored for this colour, a new path starts: the cell
								// gets highlight image 1 and becomes the bottom of pilaCasillas.
								if(arrayJugadas[casillaA.devNumColor()-1]==null){
									CambiarImagenColor(casillaA,coloresAsignados[casillaA.devNumColor()-1].Images[1]);
									casColorActual=casillaA;
									pilaCasillas.Push(casillaA);
									string pathSound=System.IO.Path.Combine(pathDir,_PATHSONIDO5);
									Sound sound=new Sound(pathSound);
									sound.Play();
								}else{
									// A stored path needs two presses: the first only arms
									// esperandoConfirmacion1 and plays a sound, the second erases
									// it and lowers coloresResueltos.
									if(esperandoConfirmacion1){
										BorrarJugada(casillaA.devNumColor());
										coloresResueltos--;
										esperandoConfirmacion1=false;
									}else{
										esperandoConfirmacion1=true;
										string pathSound=System.IO.Path.Combine(pathDir,_PATHSONIDO4);
										Sound sound=new Sound(pathSound);
										sound.Play();
									}
								}
							}else if(casillaA.devNumColor()>=10){
								if(EstaEnJugadas(casillaA,ref posicionI,ref posicionJ)){
									VolverAJugada(posicionI,posicionJ);
									coloresResueltos--;
								}
							}
						}else if(casColorActual!=null){
							// While a path is open, cells numbered above 10 (10 itself is excluded
							// here) use the same two-press confirmation through
							// esperandoConfirmacion3 before the open path is discarded.
							if(casillaA.devNumColor()>10){
								if(esperandoConfirmacion3){
									BorrarJugadaActual();
									casColorActual=null;
									esperandoConfirmacion3=false;
								}else{
									esperandoConfirmacion3=true;
									string pathSound=System.IO.Path.Combine(pathDir,_PATHSONIDO4);
									Sound sound=new Sound(pathSound);
									sound.Play();
								}
							}else if(casillaA.iguales(casColorActual)){
								casColorActual=null;
								pilaCasillas.Clear();
								CambiarImagenColor(casillaA,coloresAsignados[casillaA.devNumColor()-1].Images[0]);
							}
						}
					}
				}
			}catch(Exception e){
				MessageBox.Show(e.ToString(),"Error en PulsarCasilla()");
			}
		}
		private void ConexionGUI_TeclaPulsada(object sender,System.Windows.Forms.KeyEventArgs e)
		{
			// While the hall of fame or score panel is shown, a key only sets teclaPulsada, which
			// EventoTimer4 and EventoTimer8 poll.
			if(!mostrandoHOF && !pidiendoPulsarTeclaPuntuacion){
				if(e.KeyCode==Keys.Up){
					CursorArriba();
				}
				if(e.KeyCode==Keys.Down){
					CursorAbajo();
				}
				if(e.KeyCode==Keys.Left){
					CursorIzquierda();
				}
				if(e.KeyCode==Keys.Right){
					CursorDerecha();
				}
				if(e.KeyCode==Keys.Return){
					PulsarCasilla();
					return;
				}
			}else{
				teclaPulsada=true;
			}
		}
		
		/// <summary>
		/// Stops the game clock and bonus drain, then replaces any earlier timer6 with a new 55 ms
		/// timer so the drop animation restarts from contadorTimer6 zero.
		/// </summary>
		private void MostrarGameOver(){
			timer1.Enabled=false;
			timer3.Enabled=false;
			if(timer6!=null){
				timer6.Dispose();
			}
			labelConfirmar.Text="";
			labelGAMEOVER.BringToFront();
			contadorTimer6=0;
			timer6=new System.Windows.Forms.Timer();
			timer6.Tick+=new System.EventHandler(EventoTimer6);
			timer6.Interval=55;
			timer6.Enabled=true;
		}
		private void EnseniarTrackBar(){
			barraVolumen.Visible=true;
			barraVolumen.BringToFront();
			// Disposing the old timer makes repeated calls restart the two-second hide delay
			// instead of stacking timers.
			if(timer8!=null){
				timer8.Dispose();
			}
			timer8=new System.Windows.Forms.Timer();
			timer8.Tick+=new System.EventHandler(EventoTimer9);
			timer8.Interval=2000;
			timer8.Enabled = true;
		}
		private void EventoTimer(object myObject, EventArgs myEventArgs)
		{
			// The confirmation and extra-time labels blink by switching colour on every tick.
			if(labelConfirmar.Text.CompareTo(textoLabelConfirmar)==0){
				if(labelConfirmar.ForeColor.Equals(SystemColors.Info)){
					labelConfirmar.ForeColor=SystemColors.ControlDarkDark;
				}else{
					labelConfirmar.ForeColor=SystemColors.Info;
				}
			}
			if(usandoTiempoExtra){
				if(labelDificultad.ForeColor.Equals(SystemColors.Info)){
					labelDificultad.ForeColor=SystemColors.ControlDarkDark;
				}else{
					labelDificultad.ForeColor=SystemColors.Info;
				}
			}
			if(tipoJuego.Equals(_JUEGOPRACTICAR)){
				// contadorTimer1 changes only once every ten ticks, when tickTimer passes 9.
				tickTimer++;
				if(tickTimer>9){
					tickTimer=0;
					contadorTimer1++;
				}
				if(esperandoConfirmacion1 || esperandoConfirmacion2 || esperandoConfirmacion3){
					labelConfirmar.Text=textoLabelConfirmar;
				}else{
					labelConfirmar.Text="";
					labelBonus.Text="0";
				}
			}else if(tipoJuego.Equals(_JUEGODESAFIO)){
				tickTimer++;
				if(tickTimer>9){
					tickTimer=0;
					if(contadorTimer1>0){
						contadorTimer1--;
						if(usandoTiempoExtra){
							string pathSound=System.IO.Path.Combine(pathDir,_PATHSONIDO6);
							Sound sound=new Sound(pathSound);
							sound.Play();
						}
					}
				}
				// Once remaining time falls to topeTimer2 or below, timer3 starts draining the
				// bonus.
				if(contadorTimer1<=topeTimer2 && timer3.Enabled==false){
					timer3.Enabled=true;
				}
				// Extra time is granted once, because usandoTiempoExtra stays set; the label takes
				// the text before the colon.
				if(contadorTimer1==0 && bonus==0 && !usandoTiempoExtra){
					usandoTiempoExtra=true;
					labelDificultad.Text=labelTextoTiempoE.Text.Substring(0,labelTextoTiempoE.Text.IndexOf(':'));
					pictureBoxReloj.Image=imageList1.Images[1];	
					contadorTimer1=tiempoExtra;
				}
				if(timer3.Enabled==false){
					labelBonus.Text=bonus.ToString();
				}
				if(esperandoConfirmacion1 || esperandoConfirmacion2 || esperandoConfirmacion3){
					labelConfirmar.Text=textoLabelConfirmar;
				}else{
					labelConfirmar.Text="";
				}
			}

			// For example, 125 shows as "2:05", and 45 shows as "45" with no minutes part.
			int minutos=contadorTimer1/60;
			int segundos=contadorTimer1%60;
			string textoTiempo="";

			if(minutos>0){
				textoTiempo=minutos.ToString()+":";
				if(segundos<10){
					textoTiempo+="0";	
				}
			}
			labelTiempo.Text=textoTiempo+segundos.ToString();
			// On the tick that grants extra time the counter is already reset to tiempoExtra, so
			// with a non-zero tiempoExtra the game ends only after extra time also runs out.
			if(tipoJuego.Equals(_JUEGODESAFIO) && bonus==0 && contadorTimer1==0){
				string pathSound=System.IO.Path.Combine(pathDir,_PATHSONIDO8);
				Sound sound=new Sound(pathSound);
				sound.Play();
				finJuego=true;
				MostrarGameOver();
			}
		}
		private void EventoTimer3(object myObject, EventArgs myEventArgs)
		{
			 // Removes one bonus point per tick and stops at zero.
			 if(bonus>0){
				bonus--;
				labelBonus.Text=bonus.ToString();
			}
		}
		
		private void EventoTimer4(object myObject, EventArgs myEventArgs)
		{

			// Moves bonus into points one per tick; when bonus is empty it shows the press prompt
			// and waits for teclaPulsada.
			if(bonus>0){
				puntos++;
				bonus--;
				labelMarcadorPuntuacion.Text=textoLabelPuntuacion+": "+puntos;
				labelMarcadorBonus.Text=" Bonus: "+bonus;
			}else{
				string pathSound=System.IO.Path.Combine(pathDir,_PATHSONIDO7);
				Sound sound=new Sound(pathSound);
				sound.Stop();
				pictureBotonMarcador.Image=imageListBoton.Images[1];
				pictureBotonMarcador.Enabled=false;
				labelMarcadorPulsar.BringToFront();
				pidiendoPulsarTeclaPuntuacion=true;
				// Skipped while the hall-of-fame screen is waiting for its own key press.
				if(!pidiendoPulsarTeclaHOF){
					if(teclaPulsada){
						teclaPulsada=false;
						//Si no estoy en el nivel más dificil y los puntos alcanzan el tope
						if(dificultadActual!=4 && puntos>=juego[dificultadActual].getCambioNivel()){
							dificultadActual=dificultadActual+1;
							panelesUsados.Clear();
							labelMarcadorPuntuacion.Text=textoLabelPuntuacionCambioNivel;
							labelMarcadorBonus.Text=textoLabelBonusCambioNivel;
							labelMarcadorTiempo.Text=textoLabelTiempoCambioNivel;
							labelMarcadorNivel.Text=" "+juego[dificultadActual].getDificultad(idiomaEspaniol).ToUpper()+"!";
						}else{
							menuItem10.Enabled=true;
							timer4.Enabled=false;
							timer4.Dispose();
							//ARREGLO ALGUNOS OBJETOS PARA QUE SE VEAN LOS PERDIDOS
							fondoPanelJuego.SendToBack();
							labelGAMEOVER.SendToBack();
							panelPuntuacion.SendToBack();
							panelPuntuacion.Visible=false;
							pidiendoPulsarTeclaPuntuacion=false;
							usandoTiempoExtra=false;
							//INICIALIZO LABELS DEL TABLERO PRINCIPAL  PARA UNA NUEVA PARTIDA
							labelPuntos.Text=puntos.ToString();
							labelTiempoE.Text=tiempoExtra.ToString();
							//INICIO TIMERS PARA QUE VUELVAN A FUNCIONAR
							InicializarTimers();
							InicializarLabels();
							//GENERO TABLERO NUEVO CON LA DIFICULTAD ACTUAL
							GenerarTablero(false,0);
						}
					}
				}
			}
		}
		
		private void EventoTimer5(object myObject, EventArgs myEventArgs)
		{
			labelDificultad.Text=txtEscribirHof.Text.ToUpper();
		}
		
		private void EventoTimer6(object myObject, EventArgs myEventArgs)
		{
			// The label slides down one pixel per tick for 70 ticks (about 3.9 s at 55 ms), then
			// holds for 15 ticks before the game ends.
			if(contadorTimer6<70){
				labelGAMEOVER.Location=new Point(labelGAMEOVER.Location.X,labelGAMEOVER.Location.Y+1);
				contadorTimer6++;
			}else if(contadorTimer6<85){
				contadorTimer6++;
			}else{
				timer6.Enabled=false;
				labelGAMEOVER.SendToBack();
				labelGAMEOVER.Location=new Point(0,0);
				RellenarFondo();
				PonerCasillasBlanco();
				TerminarPartida();
			}
		}
		
		private void EventoTimer7(object myObject, EventArgs myEventArgs)
		{
			// Moves the label up 65 pixels, pauses 10 ticks, then resets it to y 65 and opens the
			// hall of fame.
			if(contadorTimer7<65){
				labelHOF.Location=new Point(labelHOF.Location.X,labelHOF.Location.Y-1);
				contadorTimer7++;
			}else if(contadorTimer7<75){
				contadorTimer7++;
			}else{	
				timer7.Enabled=false;
				labelHOF.SendToBack();
				labelHOF.Location=new Point(0,65);
				MostrarHoF();
			}
		}
		
		private void EventoTimer8(object myObject, EventArgs myEventArgs)
		{
			try{
				// On even ticks, row i slides once contadorTimer7/3 reaches i, so row 1 starts at
				// tick 3 and row 10 at tick 30; names stop at x 68 and scores at x 140.
				if(contadorTimer7%2==0){
					for(int i=1;i<11;i++){
						if(contadorTimer7/3 >= i){
							int tX=labelsHOF[i].Location.X;
							if(tX<68){
								int tY=labelsHOF[i].Location.Y;
								labelsHOF[i].Location=new Point(tX+1,tY);
							}
							tX=labelsPuntosHOF[i-1].Location.X;
							if(tX>140){
								int tY=labelsPuntosHOF[i-1].Location.Y;
								labelsPuntosHOF[i-1].Location=new Point(tX-1,tY);
							}
						}
					}
				}
				// A key pressed before tick 100 is discarded; from tick 102 a key closes the
				// screen.
				if(contadorTimer7==100){
					teclaPulsada=false;
				}else if(contadorTimer7>101){
					labelMarcadorPulsar.BringToFront();
					pidiendoPulsarTeclaHOF=true;
					if(teclaPulsada){
						// timer4HOF records whether the screen was opened from the score panel,
						// and so whether timer4 or the game timers resume.
						if(!timer4HOF){//DE DONDE VENGO
							//ARREGLO ALGUNOS OBJETOS PARA QUE SE VEAN LOS PERDIDOS
							InicializarLabels();
							RellenarFondo();
						}else{
							PasarPanelPuntuacionAdelante();
						}
						pidiendoPulsarTeclaHOF=false;
						teclaPulsada=false;
						timer7.Enabled=false;
						if(!finJuego){
							if(!timer4HOF){
								if(timer1!=null){
									timer1.Enabled=true;
								}
								if(timer3HOF){
									timer3HOF=false;
									timer3.Enabled=true;
								}
							}else{
								timer4HOF=false;
								timer4.Enabled=true;
							}
							mostrandoHOF=false;
						}else{
							fondoInicial.Visible=true;
							mostrandoHOF=false;
							menuItem10.Enabled=false;
						}
					}
				}
				contadorTimer7++;
			}catch(Exception e){
				MessageBox.Show(e.ToString(),"Error en EventoTimer8");
			}
		}
		private void EventoTimer9(object myObject, EventArgs myEventArgs)
		{
			// Acts as a one-shot timer: it hides the bar and disposes itself on the first tick.
			barraVolumen.Visible=false;
			timer8.Enabled=false;
			timer8.Dispose();
		}
		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if (components != null) 
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}
	}
}

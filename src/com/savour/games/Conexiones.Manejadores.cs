using System;
using System.Windows.Forms;

namespace com.savour.games
{
	public partial class Conexiones : System.Windows.Forms.Form
	{
		// Manejador del dobleClick sobre una casilla.
		private void ManejadorDobleClick(object sender, System.EventArgs e){
			// A double-click presses only when the clicked box and the active box are found in the
			// grid at the same indices.
			if (sender is PictureBox){
				PictureBox pb = (PictureBox)sender;
				int i, j;
				bool seEncuentra = EncontrarIndicesPcBox(pb, out i, out j);
				int ii, jj;
				if(seEncuentra && this.EncontrarIndicesPcBox(this.casillaActiva, out ii, out jj) && i == ii && j == jj) {
					PulsarCasilla();
				}
			}
		}

		//Manejador de teclas en el HOF
		private void ManejadorTeclaHof(object sender, System.Windows.Forms.KeyPressEventArgs e){
			int keyChar = e.KeyChar;
			//Si no se ha terminado de escribir el nombre en el HOF
			if(!finTeclasHOF){
				//Detectamos si lo que hemos pulsado es un retorno de carro, si fuera asi, guardaríamos el nombre del player.
				if(keyChar == ASCII_RETURN){
					// The name is stored upper-cased, and finTeclasHOF then swallows every later
					// key press.
					EscribirEnElHof(this.txtEscribirHof.Text.ToUpper());
					finTeclasHOF=true;
					timer5.Enabled = false;
					InicioHoF();
				}
			}else{
				//Cuando finTeclasHOF ya es true, no te permitimos seguir escribiendo en el textbox.
				e.Handled=true;
			}

		}


		//Manejador para el evento OnClick del menu "Ingles", cambia el idioma del juego.
		private void ManejadorClickIngles(System.Object sender, System.EventArgs e){
			cambiarIdioma();
			menuItem18.Enabled = true;
			menuItem3.Enabled =  true;
			menuItem17.Enabled = true;
			this.panelEscogerIdioma.Visible = false;
			// Any value but 1 makes getDificultad return the English label.
			idiomaEspaniol = 0;
			VerPartidasGuardadas();
		}

		//Manejador para el evento OnClick del menu "Español", cambia el idioma del juego.
		private void ManejadorClickEspaniol(System.Object sender, System.EventArgs e){
			menuItem18.Enabled = true;
			menuItem3.Enabled = true;
			menuItem17.Enabled = true;
			this.panelEscogerIdioma.Visible = false;
			idiomaEspaniol = 1;
			VerPartidasGuardadas();
		}

		//Manejador cuando se hace click sobre el fondo de puntuacion: marca que se ha pulsado.
		private void ManejadorClickFondoPuntuacion(System.Object sender, System.EventArgs e){
			teclaPulsada=true;
		}
		//Manejador cuando se hace click sobre el panel: marca que se ha pulsado.
		private void ManejadorClickPanel(System.Object sender, System.EventArgs e){
			teclaPulsada=true;
		}

		//Manejador para el evento OnClick sobre el bonus, añadiendo los puntos conseguidos y
		//mostrando estos en el marcador.
		private void ManejadorClickBotonMarcador(System.Object sender, System.EventArgs e){
			// Turning timer4 off and on again restarts its interval from this click.
			timer4.Enabled = false;
			// The bonus is added once and then zeroed, so a repeat click adds nothing: 120 points
			// and 30 bonus become 150 and 0.
			puntos += bonus;
			bonus = 0;
			
			labelMarcadorPuntuacion.Text = this.textoLabelPuntuacion + ": " + puntos.ToString();
			labelMarcadorBonus.Text = " Bonus: " + bonus.ToString();
			timer4.Enabled = true;
			
		}

		// Manejador del evento conseguir_foco sobre los controles.
		private void ManejadorConseguirFoco(object sender, System.Windows.Forms.MouseEventArgs e){
			if(sender is PictureBox){
				PictureBox pb = (PictureBox)sender;
				int i, j;
				bool seEncuentra = EncontrarIndicesPcBox(pb, out i, out j);
				if(seEncuentra){
					int ii, jj;
					if(this.EncontrarIndicesPcBox(this.casillaActiva, out ii, out jj)){
						// Only an orthogonal neighbour of the active box moves the cursor one
						// step: j+1 down, j-1 up, i+1 right, i-1 left.
						if((i == ii) && (j == jj + 1)){
							CursorAbajo();
						}else{
							if((i == ii) && (j == jj - 1)){
								CursorArriba();
							}else{
								if((i == ii + 1) && (j == jj)){
									CursorDerecha();
								}else{
									if((i == ii - 1) && (j == jj)){
										CursorIzquierda();
									}else{
										// Clicking the active box again presses it only while
										// esperandoConfirmacion1 is set.
										if (this.esperandoConfirmacion1 && (i == ii) && (j == jj)){
											this.PulsarCasilla();
										}else{
											// Any other box becomes active only while
											// casColorActual is null; otherwise the click is
											// ignored.
											if(this.casColorActual == null){
												this.casillaActiva = this.casillas[i, j];
												this.PintarCasillaActiva(i, j);
												this.esperandoConfirmacion1 = false;
											}
										}
									}
								}
							}
						}
					}
					pb.Update();
				}
			}
		}

		private void GotFocusHandler(System.Object sender, System.EventArgs e){
			if(sender is PictureBox){
				this.casillaActiva = (PictureBox)sender;
				this.casillaActiva.SendToBack();
			}
		}
	}
}

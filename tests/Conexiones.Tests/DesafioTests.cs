using System.Drawing;
using System.Windows.Forms;
using Xunit;

/// <summary>Challenge play: clock, bonus, extra time, score tally, next level and game over.</summary>
public class DesafioTests
{
	static T Campo<T>(Juego juego, string nombre) => juego.Campo<T>(nombre);

	[Fact]
	public void NuevoCuentaAtrasDesdeElTiempoDelNivelYGastaElBonusDesdeElTope()
	{
		using (var juego = Juego.Empezar("menuItem2"))
		{
			Assert.Equal("Principiante", Campo<Label>(juego, "labelDificultad").Text);
			Assert.Equal("30", Campo<Label>(juego, "labelBonus").Text);
			Assert.Equal("0", Campo<Label>(juego, "labelPuntos").Text);
			Assert.Equal("0", Campo<Label>(juego, "labelTiempoE").Text);
			juego.Eventos("EventoTimer", 10);
			Assert.Equal("1:59", Campo<Label>(juego, "labelTiempo").Text);
			Assert.False(Campo<Timer>(juego, "timer3").Enabled);

			juego.Poner("contadorTimer1", 61);
			juego.Eventos("EventoTimer", 10);
			Assert.True(Campo<Timer>(juego, "timer3").Enabled);
			Assert.Equal(60 * 1000, Campo<Timer>(juego, "timer3").Interval * 30);
			juego.Eventos("EventoTimer3", 31);
			Assert.Equal("0", Campo<Label>(juego, "labelBonus").Text);
			Assert.Equal(0, Campo<int>(juego, "bonus"));
		}
	}

	[Fact]
	public void GanarUnTableroPasaElBonusALosPuntosYUnaTeclaTraeOtroTablero()
	{
		using (var juego = Juego.Empezar("menuItem2"))
		{
			juego.Eventos("EventoTimer", 50);
			juego.ResolverTablero0();
			Assert.False(Campo<Timer>(juego, "timer1").Enabled);
			Assert.Equal(115, Campo<int>(juego, "tiempoExtra"));
			Assert.Same(Campo<Panel>(juego, "panelPuntuacion"), juego.Form.Controls[0]);
			Assert.True(Campo<Panel>(juego, "panelPuntuacion").Visible);
			Assert.Equal("Puntos: 0", Campo<Label>(juego, "labelMarcadorPuntuacion").Text);
			Assert.Equal("Tiempo Extra: 115", Campo<Label>(juego, "labelMarcadorTiempo").Text);
			Assert.Equal("Nivel: Principiante", Campo<Label>(juego, "labelMarcadorNivel").Text);
			Assert.False(Campo<MenuItem>(juego, "menuItem10").Enabled);

			juego.Evento("EventoTimer4");
			Assert.Equal(" Bonus: 29", Campo<Label>(juego, "labelMarcadorBonus").Text);
			Assert.Equal("Puntos: 1", Campo<Label>(juego, "labelMarcadorPuntuacion").Text);
			juego.Clic("pictureBotonMarcador");
			Assert.Equal(30, Campo<int>(juego, "puntos"));
			juego.Eventos("EventoTimer4", 3);
			Assert.True(Campo<bool>(juego, "pidiendoPulsarTeclaPuntuacion"));
			Assert.Equal(new[] { 0 }, Campo<System.Collections.Generic.List<int>>(juego, "panelesUsados"));

			juego.Teclas(Keys.Space);
			juego.Evento("EventoTimer4");
			Assert.False(Campo<Panel>(juego, "panelPuntuacion").Visible);
			Assert.Equal(new[] { 0, 1 }, Campo<System.Collections.Generic.List<int>>(juego, "panelesUsados"));
			Assert.True(Campo<Timer>(juego, "timer1").Enabled);
			Assert.Equal(120, Campo<int>(juego, "contadorTimer1"));
			Assert.Equal("30", Campo<Label>(juego, "labelPuntos").Text);
			Assert.Equal("115", Campo<Label>(juego, "labelTiempoE").Text);
			Assert.True(Campo<MenuItem>(juego, "menuItem10").Enabled);
		}
	}

	[Fact]
	public void AlcanzarLaMarcaDelNivelAnunciaElSiguienteYTraeSuTablero()
	{
		using (var juego = Juego.Empezar("menuItem2"))
		{
			juego.Poner("puntos", 70);
			juego.ResolverTablero0();
			juego.Eventos("EventoTimer4", 31);
			juego.Clic("panelPuntuacion");
			juego.Evento("EventoTimer4");
			Assert.Equal(" PENSADOR!", Campo<Label>(juego, "labelMarcadorNivel").Text);
			Assert.Equal(1, Campo<int>(juego, "dificultadActual"));
			Assert.True(Campo<Panel>(juego, "panelPuntuacion").Visible);
			juego.Evento("EventoTimer4");
			Assert.True(Campo<Panel>(juego, "panelPuntuacion").Visible);
			juego.Teclas(Keys.Space);
			juego.Evento("EventoTimer4");
			Assert.False(Campo<Panel>(juego, "panelPuntuacion").Visible);
			Assert.Equal("Pensador", Campo<Label>(juego, "labelDificultad").Text);
			Assert.Equal(150, Campo<int>(juego, "contadorTimer1"));
			Assert.False(juego.Casilla(1, 1).Enabled);
			Assert.True(juego.Casilla(2, 1).Enabled);
		}
	}

	[Fact]
	public void EnGenioLosPuntosNoPasanDeNivelYEnTiempoExtraSeGuardaLoQueQueda()
	{
		using (var juego = Juego.Empezar("menuItem2"))
		{
			juego.ResolverTablero0();
			juego.Poner("dificultadActual", 4);
			juego.Poner("puntos", 5000);
			juego.Eventos("EventoTimer4", 31);
			juego.Teclas(Keys.Space);
			juego.Evento("EventoTimer4");
			Assert.Equal(4, Campo<int>(juego, "dificultadActual"));
			Assert.Equal("Genio", Campo<Label>(juego, "labelDificultad").Text);
			Assert.False(Campo<Panel>(juego, "panelPuntuacion").Visible);

			juego.Poner("dificultadActual", 0);
			juego.Tablero(0);
			Campo<System.Collections.Generic.List<int>>(juego, "panelesUsados").Clear();
			juego.Llamar("GenerarTablero", false, 0);
			juego.Poner("usandoTiempoExtra", true);
			juego.Poner("tiempoExtra", 40);
			juego.Poner("contadorTimer1", 25);
			juego.ResolverTablero0();
			Assert.Equal(25, Campo<int>(juego, "tiempoExtra"));
		}
	}

	[Fact]
	public void SinTiempoNiBonusEmpiezaElTiempoExtraYAlAcabarTerminaLaPartida()
	{
		using (var juego = Juego.Empezar("menuItem2"))
		{
			var dificultad = Campo<Label>(juego, "labelDificultad");
			juego.Poner("tiempoExtra", 2);
			juego.Poner("bonus", 0);
			juego.Poner("contadorTimer1", 1);
			juego.Eventos("EventoTimer", 10);
			Assert.True(Campo<bool>(juego, "usandoTiempoExtra"));
			Assert.Equal("Tiempo Extra", dificultad.Text);
			Assert.Equal(2, Campo<int>(juego, "contadorTimer1"));
			Color antes = dificultad.ForeColor;
			juego.Evento("EventoTimer");
			Assert.NotEqual(antes, dificultad.ForeColor);
			Assert.False(Campo<bool>(juego, "finJuego"));

			juego.Eventos("EventoTimer", 19);
			Assert.True(Campo<bool>(juego, "finJuego"));
			Assert.False(Campo<Timer>(juego, "timer1").Enabled);
			Assert.True(Campo<Timer>(juego, "timer6").Enabled);
			juego.Eventos("EventoTimer6", 86);
			Assert.False(Campo<Timer>(juego, "timer6").Enabled);
			Assert.Equal(Juego.Pixel(Campo<ImageList>(juego, "imageList1").Images[4]), Juego.Pixel(juego.Casilla(2, 2).Image));
			Assert.True(Campo<PictureBox>(juego, "fondoInicial").Visible);
			Assert.False(Campo<MenuItem>(juego, "menuItem10").Enabled);
			Assert.False(Campo<Panel>(juego, "panelPuntuacion").Visible);
		}
	}

	[Fact]
	public void LaEtiquetaDeConfirmacionParpadeaMientrasEspera()
	{
		using (var juego = Juego.Empezar("menuItem2"))
		{
			var confirmar = Campo<Label>(juego, "labelConfirmar");
			juego.Unir(2, 2, Keys.Down, Keys.Down, Keys.Down, Keys.Right, Keys.Right, Keys.Right, Keys.Up);
			juego.Teclas(Keys.Return);
			juego.Evento("EventoTimer");
			Color antes = confirmar.ForeColor;
			juego.Evento("EventoTimer");
			Assert.Equal("¿Confirmar?", confirmar.Text);
			Assert.NotEqual(antes, confirmar.ForeColor);
			juego.Teclas(Keys.Left);
			juego.Evento("EventoTimer");
			Assert.Equal("", confirmar.Text);
		}
	}
}

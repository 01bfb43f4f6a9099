/*
 * Plays challenge mode, started with menuItem2 on board 0, by calling the form's timer handlers
 * directly instead of waiting for real ticks. EventoTimer drives the level clock at ten calls per
 * shown second, EventoTimer3 drains the bonus, EventoTimer4 runs the score tally between boards
 * and EventoTimer6 runs the game-over animation. The tests set private counters with Poner so that
 * the last minute, a level change or the end of extra time is reached in a few calls.
 */
using System.Drawing;
using System.Windows.Forms;
using Xunit;

/// <summary>Challenge play: clock, bonus, extra time, score tally, next level and game over.</summary>
public class DesafioTests
{
	[Fact]
	public void NuevoCuentaAtrasDesdeElTiempoDelNivelYGastaElBonusDesdeElTope()
	{
		using (var juego = Juego.Empezar("menuItem2"))
		{
			Assert.Equal("Principiante", juego.Campo<Label>("labelDificultad").Text);
			Assert.Equal("30", juego.Campo<Label>("labelBonus").Text);
			Assert.Equal("0", juego.Campo<Label>("labelPuntos").Text);
			Assert.Equal("0", juego.Campo<Label>("labelTiempoE").Text);
			juego.Eventos("EventoTimer", 10);
			// Ten EventoTimer calls take one second off the 120-second beginner clock, which then
			// reads 1:59.
			Assert.Equal("1:59", juego.Campo<Label>("labelTiempo").Text);
			// The bonus does not drain while more than a minute is left.
			Assert.False(juego.Campo<Timer>("timer3").Enabled);

			// Setting 61 seconds and ticking one more second brings the clock to 60, where the
			// bonus timer starts.
			juego.Poner("contadorTimer1", 61);
			juego.Eventos("EventoTimer", 10);
			Assert.True(juego.Campo<Timer>("timer3").Enabled);
			// Interval times 30 equals one minute, so timer3 ticks every 2000 ms and a full bonus
			// of 30 lasts exactly the last minute.
			Assert.Equal(60 * 1000, juego.Campo<Timer>("timer3").Interval * 30);
			// These are 31 ticks against a bonus of 30; the extra tick shows that the bonus stops
			// at zero instead of going negative.
			juego.Eventos("EventoTimer3", 31);
			Assert.Equal("0", juego.Campo<Label>("labelBonus").Text);
			Assert.Equal(0, juego.Campo<int>("bonus"));
		}
	}

	[Fact]
	public void GanarUnTableroPasaElBonusALosPuntosYUnaTeclaTraeOtroTablero()
	{
		using (var juego = Juego.Empezar("menuItem2"))
		{
			// Fifty ticks are five seconds, so 115 of the 120 seconds remain when the board is
			// won.
			juego.Eventos("EventoTimer", 50);
			juego.ResolverTablero0();
			Assert.False(juego.Campo<Timer>("timer1").Enabled);
			// The seconds left on the clock become extra time.
			Assert.Equal(115, juego.Campo<int>("tiempoExtra"));
			Assert.Same(juego.Campo<Panel>("panelPuntuacion"), juego.Form.Controls[0]);
			Assert.True(juego.Campo<Panel>("panelPuntuacion").Visible);
			Assert.Equal("Puntos: 0", juego.Campo<Label>("labelMarcadorPuntuacion").Text);
			Assert.Equal("Tiempo Extra: 115", juego.Campo<Label>("labelMarcadorTiempo").Text);
			Assert.Equal("Nivel: Principiante", juego.Campo<Label>("labelMarcadorNivel").Text);
			// Saving (menuItem10) is off while the tally shows.
			Assert.False(juego.Campo<MenuItem>("menuItem10").Enabled);

			// Each EventoTimer4 tick moves one bonus point into the score, so bonus 30 and points
			// 0 become 29 and 1.
			juego.Evento("EventoTimer4");
			Assert.Equal(" Bonus: 29", juego.Campo<Label>("labelMarcadorBonus").Text);
			Assert.Equal("Puntos: 1", juego.Campo<Label>("labelMarcadorPuntuacion").Text);
			// Clicking the tally button finishes the count at once: 0 + 30 = 30 points.
			juego.Clic("pictureBotonMarcador");
			Assert.Equal(30, juego.Campo<int>("puntos"));
			// A few more ticks after the tally leave the panel waiting for a key, with board 0
			// recorded as used.
			juego.Eventos("EventoTimer4", 3);
			Assert.True(juego.Campo<bool>("pidiendoPulsarTeclaPuntuacion"));
			Assert.Equal(new[] { 0 }, juego.Campo<System.Collections.Generic.List<int>>("panelesUsados"));

			// Space plus one tally tick closes the panel and draws board 1, the next value from
			// Fijo.
			juego.Teclas(Keys.Space);
			juego.Evento("EventoTimer4");
			Assert.False(juego.Campo<Panel>("panelPuntuacion").Visible);
			Assert.Equal(new[] { 0, 1 }, juego.Campo<System.Collections.Generic.List<int>>("panelesUsados"));
			Assert.True(juego.Campo<Timer>("timer1").Enabled);
			// The clock restarts at 120, and the labels carry over the points and the extra time.
			Assert.Equal(120, juego.Campo<int>("contadorTimer1"));
			Assert.Equal("30", juego.Campo<Label>("labelPuntos").Text);
			Assert.Equal("115", juego.Campo<Label>("labelTiempoE").Text);
			Assert.True(juego.Campo<MenuItem>("menuItem10").Enabled);
		}
	}

	[Fact]
	public void AlcanzarLaMarcaDelNivelAnunciaElSiguienteYTraeSuTablero()
	{
		using (var juego = Juego.Empezar("menuItem2"))
		{
			// 70 points plus the 30 bonus counted by the 31 ticks give 100, enough to pass the
			// beginner level.
			juego.Poner("puntos", 70);
			juego.ResolverTablero0();
			juego.Eventos("EventoTimer4", 31);
			// The click and one tick announce the next level and raise dificultadActual to 1; the
			// panel then stays up until Space is pressed.
			juego.Clic("panelPuntuacion");
			juego.Evento("EventoTimer4");
			Assert.Equal(" PENSADOR!", juego.Campo<Label>("labelMarcadorNivel").Text);
			Assert.Equal(1, juego.Campo<int>("dificultadActual"));
			Assert.True(juego.Campo<Panel>("panelPuntuacion").Visible);
			juego.Evento("EventoTimer4");
			Assert.True(juego.Campo<Panel>("panelPuntuacion").Visible);
			juego.Teclas(Keys.Space);
			juego.Evento("EventoTimer4");
			Assert.False(juego.Campo<Panel>("panelPuntuacion").Visible);
			Assert.Equal("Pensador", juego.Campo<Label>("labelDificultad").Text);
			// Pensador gives 150 seconds.
			Assert.Equal(150, juego.Campo<int>("contadorTimer1"));
			// The level-1 board starts at column 2, so cell (1,1) lies outside it and is disabled,
			// while (2,1) is inside.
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
			// Level 4 is the last one: even 5000 points leave dificultadActual at 4 and the Genio
			// label.
			juego.Poner("dificultadActual", 4);
			juego.Poner("puntos", 5000);
			juego.Eventos("EventoTimer4", 31);
			juego.Teclas(Keys.Space);
			juego.Evento("EventoTimer4");
			Assert.Equal(4, juego.Campo<int>("dificultadActual"));
			Assert.Equal("Genio", juego.Campo<Label>("labelDificultad").Text);
			Assert.False(juego.Campo<Panel>("panelPuntuacion").Visible);

			// Goes back to level 0 and redraws board 0 through GenerarTablero, with panelesUsados
			// emptied first.
			juego.Poner("dificultadActual", 0);
			juego.Tablero(0);
			juego.Campo<System.Collections.Generic.List<int>>("panelesUsados").Clear();
			juego.Llamar("GenerarTablero", false, 0);
			// In extra time the clock counter is the extra time left, so a win with 25 left stores
			// 25, not 40 + 25.
			juego.Poner("usandoTiempoExtra", true);
			juego.Poner("tiempoExtra", 40);
			juego.Poner("contadorTimer1", 25);
			juego.ResolverTablero0();
			Assert.Equal(25, juego.Campo<int>("tiempoExtra"));
		}
	}

	[Fact]
	public void SinTiempoNiBonusEmpiezaElTiempoExtraYAlAcabarTerminaLaPartida()
	{
		using (var juego = Juego.Empezar("menuItem2"))
		{
			var dificultad = juego.Campo<Label>("labelDificultad");
			// Two seconds of extra time, no bonus and one second of level time: ten ticks use up
			// the level clock.
			juego.Poner("tiempoExtra", 2);
			juego.Poner("bonus", 0);
			juego.Poner("contadorTimer1", 1);
			juego.Eventos("EventoTimer", 10);
			// With no bonus left, the game switches to extra time, loads its 2 seconds into
			// contadorTimer1 and shows the label.
			Assert.True(juego.Campo<bool>("usandoTiempoExtra"));
			Assert.Equal("Tiempo Extra", dificultad.Text);
			Assert.Equal(2, juego.Campo<int>("contadorTimer1"));
			Color antes = dificultad.ForeColor;
			// The difficulty label changes colour from one tick to the next.
			juego.Evento("EventoTimer");
			Assert.NotEqual(antes, dificultad.ForeColor);
			Assert.False(juego.Campo<bool>("finJuego"));

			// 1 + 19 = 20 ticks spend the two extra seconds and end the game.
			juego.Eventos("EventoTimer", 19);
			Assert.True(juego.Campo<bool>("finJuego"));
			Assert.False(juego.Campo<Timer>("timer1").Enabled);
			Assert.True(juego.Campo<Timer>("timer6").Enabled);
			// After 86 ticks the end animation has stopped timer6; cell (2,2) then shows
			// imageList1 image 4, and the start image returns.
			juego.Eventos("EventoTimer6", 86);
			Assert.False(juego.Campo<Timer>("timer6").Enabled);
			Assert.Equal(Juego.Pixel(juego.Campo<ImageList>("imageList1").Images[4]), Juego.Pixel(juego.Casilla(2, 2).Image));
			Assert.True(juego.Campo<PictureBox>("fondoInicial").Visible);
			Assert.False(juego.Campo<MenuItem>("menuItem10").Enabled);
			Assert.False(juego.Campo<Panel>("panelPuntuacion").Visible);
		}
	}

	[Fact]
	public void LaEtiquetaDeConfirmacionParpadeaMientrasEspera()
	{
		using (var juego = Juego.Empezar("menuItem2"))
		{
			var confirmar = juego.Campo<Label>("labelConfirmar");
			// Joins green; Enter on its endpoint (5,4) then asks for confirmation.
			juego.Unir(2, 2, Keys.Down, Keys.Down, Keys.Down, Keys.Right, Keys.Right, Keys.Right, Keys.Up);
			juego.Teclas(Keys.Return);
			juego.Evento("EventoTimer");
			// The colour read after one tick differs after the next, so the question flashes.
			Color antes = confirmar.ForeColor;
			juego.Evento("EventoTimer");
			Assert.Equal("¿Confirmar?", confirmar.Text);
			Assert.NotEqual(antes, confirmar.ForeColor);
			// Any move withdraws the question and empties the label.
			juego.Teclas(Keys.Left);
			juego.Evento("EventoTimer");
			Assert.Equal("", confirmar.Text);
		}
	}
}

/*
 * Plays practice mode, which menuItem4, 6, 7, 8 and 5 start at levels 0 to 4, and compares the
 * board catalogue panelesConexion with what the form draws. Cells are read back with Juego.Color,
 * and the cursor with Juego.Cursor as i,j in the 11 by 8 grid. The level-0 board sits at (2,2),
 * covering columns 2 to 7 and rows 2 to 5. Moves are sent as arrow keys and Enter, so each test
 * follows a path from picking an endpoint to joining, erasing, reopening or crossing it. The last
 * tests cover winning and starting a new game.
 */
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using com.savour.games;
using Xunit;

/// <summary>Practice play: boards, moving, drawing, editing and winning.</summary>
public class PracticaTests
{
	static readonly Keys D = Keys.Down, U = Keys.Up, L = Keys.Left, R = Keys.Right, Intro = Keys.Return;
	/// <summary>Board sizes of levels 0 to 4.</summary>
	static readonly int[] anchos = { 6, 7, 8, 9, 11 }, altos = { 4, 5, 6, 7, 8 };

	[Fact]
	public void CadaEntradaDePracticaDibujaUnTableroDeSuNivelConElRelojDesdeCero()
	{
		// The entries are listed in level order, so menuItem5 starts Genio, level 4.
		string[] items = { "menuItem4", "menuItem6", "menuItem7", "menuItem8", "menuItem5" };
		string[] nombres = { "Principiante", "Pensador", "Cerebro", "Maestro", "Genio" };
		for (int nivel = 0; nivel < 5; nivel++)
			using (var juego = Juego.Empezar(items[nivel], 3))
			{
				// The board's bounds for each level come from juego[nivel].
				var dif = juego.Campo<difJuego[]>("juego")[nivel];
				Assert.Equal(nombres[nivel], juego.Campo<Label>("labelDificultad").Text);
				Assert.Equal(anchos[nivel], dif.getFinI() - dif.getInicioI() + 1);
				Assert.Equal(altos[nivel], dif.getFinJ() - dif.getInicioJ() + 1);
				// Board 3 is expected because Empezar seeded Fijo with 3.
				var tablero = new panelesConexion().devolverPanel(nivel, 3);
				foreach (casilla c in tablero)
					Assert.Equal(c.devNumColor(), juego.Color(dif.getInicioI() + c.devi(), dif.getInicioJ() + c.devj()));
				// Counting coloured cells over all 88 shows that nothing outside the catalogue
				// board is coloured.
				Assert.Equal(tablero.Count, Enumerable.Range(0, 88).Count(n => juego.Color(n / 8, n % 8) > 0));
				Assert.Equal(dif.getInicioI() + "," + dif.getInicioJ(), juego.Cursor);
				// The second cursor marker sits on the same cell as the first.
				Assert.Equal(juego.Campo<PictureBox>("casillaActiva").Location, juego.Campo<PictureBox>("casillaActivaN").Location);
				Assert.False(juego.Campo<PictureBox>("fondoInicial").Visible);
				// The practice clock starts at 0 and counts up, so ten ticks show 1.
				Assert.Equal(0, juego.Campo<int>("contadorTimer1"));
				juego.Eventos("EventoTimer", 10);
				Assert.Equal("1", juego.Campo<Label>("labelTiempo").Text);
			}
	}

	[Fact]
	public void CadaTableroDelCatalogoTieneCadaColorDosVecesEnCasillasDistintasDeSuNivel()
	{
		var catalogo = new panelesConexion();
		for (int nivel = 0; nivel < 5; nivel++)
			for (int n = 0; n < catalogo.numeroPaneles(nivel); n++)
			{
				var tablero = catalogo.devolverPanel(nivel, n);
				string donde = "nivel " + nivel + ", tablero " + n;
				// Each colour appears exactly twice, once for each endpoint.
				Assert.All(tablero.GroupBy(c => c.devNumColor()), g => Assert.True(g.Count() == 2, donde + ": color " + g.Key));
				// i*8+j is unique per cell because j stays below 8, so distinct keys mean that no
				// two endpoints share a cell.
				Assert.True(tablero.Select(c => c.devi() * 8 + c.devj()).Distinct().Count() == tablero.Count, donde);
				// Catalogue cells are relative to the board and must lie inside the level's width
				// and height.
				Assert.All(tablero, c => Assert.True(c.devi() >= 0 && c.devi() < anchos[nivel] && c.devj() >= 0 && c.devj() < altos[nivel], donde));
			}
	}

	[Fact]
	public void LasFlechasMuevenYDanLaVueltaYUnClicMueveElCursor()
	{
		using (var juego = Juego.Empezar("menuItem4"))
		{
			// Left from column 2, the board's first column, wraps to column 7.
			juego.Teclas(L);
			Assert.Equal("7,2", juego.Cursor);
			// Right wraps back to column 2, and Up from row 2 wraps to row 5; Down from row 5 then
			// wraps to row 2.
			juego.Teclas(R, U);
			Assert.Equal("2,5", juego.Cursor);
			juego.Teclas(D);
			Assert.Equal("2,2", juego.Cursor);
			// A mouse press moves the cursor to that cell.
			juego.Pulsar(3, 2);
			Assert.Equal("3,2", juego.Cursor);
			juego.Pulsar(6, 5);
			Assert.Equal("6,5", juego.Cursor);
			var celda = juego.Casilla(6, 5).Location;
			// The south and east markers sit 18 pixels below the cell and 18 pixels to its right.
			Assert.Equal(new Point(celda.X, celda.Y + 18), juego.Campo<PictureBox>("casillaActivaS").Location);
			Assert.Equal(new Point(celda.X + 18, celda.Y), juego.Campo<PictureBox>("casillaActivaE").Location);
		}
	}

	[Fact]
	public void UnCaminoCreceMenguaSeParaEnElBordeYUneSuColor()
	{
		using (var juego = Juego.Empezar("menuItem4"))
		{
			var verde = juego.Campo<ImageList>("imageListVerde");
			// Enter picks green at (2,2), and two Downs paint path colour 11 on (2,3) and (2,4).
			juego.Teclas(Intro, D, D);
			Assert.Equal(11, juego.Color(2, 4));
			Assert.Equal(Juego.Pixel(juego.Campo<ImageList>("imageList1").Images[0]), Juego.Pixel(juego.Casilla(2, 4).Image));
			// Up takes back the last step.
			juego.Teclas(U);
			Assert.Equal(0, juego.Color(2, 4));
			Assert.Equal("2,3", juego.Cursor);
			// While a path is being drawn, Left at the board's edge does not wrap, and the cursor
			// stays.
			juego.Teclas(L);
			Assert.Equal("2,3", juego.Cursor);
			// Reaching green's other endpoint (5,4) joins the colour: the pick is dropped and one
			// colour counts as solved.
			juego.Teclas(D, D, R, R, R, U);
			Assert.Equal("5,4", juego.Cursor);
			Assert.Null(juego.Campo<casilla>("casColorActual"));
			Assert.Equal(1, juego.Campo<int>("coloresResueltos"));
			// arrayJugadas[0] stores the joined path from start to end; endpoints keep colour 1,
			// and path cells hold 11.
			Assert.Equal("2-2_1 2-3_11 2-4_11 2-5_11 3-5_11 4-5_11 5-5_11 5-4_1", string.Join(" ", juego.Campo<casilla[][]>("arrayJugadas")[0].Select(c => c.ToString())));
			// Joined cells take imageListVerde images: image 2 on the path cell (3,5) and image 1
			// on the endpoint (5,4).
			Assert.Equal(Juego.Pixel(verde.Images[2]), Juego.Pixel(juego.Casilla(3, 5).Image));
			Assert.Equal(Juego.Pixel(verde.Images[1]), Juego.Pixel(juego.Casilla(5, 4).Image));

			// A double click on the cursor's cell picks too; Enter on the same endpoint drops it.
			juego.Pulsar(4, 3);
			juego.DobleClic(4, 3);
			Assert.Equal(2, juego.Campo<casilla>("casColorActual").devNumColor());
			juego.Teclas(Intro);
			Assert.Null(juego.Campo<casilla>("casColorActual"));
			Assert.Empty(juego.Campo<System.Collections.Generic.Stack<casilla>>("pilaCasillas"));
			Assert.Equal(Juego.Pixel(juego.Campo<ImageList>("imageListRojo").Images[0]), Juego.Pixel(juego.Casilla(4, 3).Image));
		}
	}

	[Fact]
	public void LosCaminosSeBorranReabrenYCruzanConConfirmacion()
	{
		using (var juego = Juego.Empezar("menuItem4"))
		{
			var jugadas = juego.Campo<casilla[][]>("arrayJugadas");
			juego.Unir(2, 2, D, D, D, R, R, R, U);
			// Enter twice on an endpoint of a joined path: the first asks, the second erases.
			juego.Teclas(Intro);
			juego.Evento("EventoTimer");
			Assert.Equal("¿Confirmar?", juego.Campo<Label>("labelConfirmar").Text);
			Assert.NotNull(jugadas[0]);
			// The second Enter erases the whole path and un-solves green.
			juego.Teclas(Intro);
			Assert.Null(jugadas[0]);
			Assert.Equal(0, juego.Color(3, 5));
			Assert.Equal(0, juego.Campo<int>("coloresResueltos"));

			// Enter on a cell of a joined path opens it again from that cell.
			juego.Unir(2, 2, D, D, D, R, R, R, U);
			// Enter on path cell (2,5) reopens green there: the stack holds the path up to that
			// cell, head first, and the cells beyond it are cleared.
			juego.Pulsar(2, 5);
			juego.Teclas(Intro);
			Assert.Null(jugadas[0]);
			Assert.Equal("2-5_11 2-4_11 2-3_11 2-2_1", string.Join(" ", juego.Campo<System.Collections.Generic.Stack<casilla>>("pilaCasillas")));
			Assert.Equal(0, juego.Color(3, 5));
			Assert.Equal(0, juego.Campo<int>("coloresResueltos"));

			// Enter twice on the head of the path being drawn erases it.
			juego.Teclas(Intro);
			Assert.NotNull(juego.Campo<casilla>("casColorActual"));
			juego.Teclas(Intro);
			Assert.Null(juego.Campo<casilla>("casColorActual"));
			Assert.Equal(0, juego.Color(2, 3));

			// Red stops at yellow's endpoint, asks once at green's path and goes through it the second time.
			juego.Unir(2, 2, D, D, D, R, R, R, U);
			// (4,4) is yellow's endpoint, so red cannot step onto it, and the cursor stays at
			// (4,3).
			juego.Unir(4, 3, D);
			Assert.Equal("4,3", juego.Cursor);
			// Left to (3,3), Down to (3,4); the next Down, onto green's cell (3,5), stops and
			// waits.
			juego.Teclas(L, D, D);
			Assert.Equal("3,4", juego.Cursor);
			Assert.True(juego.Campo<bool>("esperandoConfirmacion2"));
			Assert.NotNull(jugadas[0]);
			// The second Down crosses: green's path is erased whole, (3,5) turns red and (2,4) is
			// emptied.
			juego.Teclas(D);
			Assert.Equal("3,5", juego.Cursor);
			Assert.Null(jugadas[0]);
			Assert.Equal(12, juego.Color(3, 5));
			Assert.Equal(0, juego.Color(2, 4));
			Assert.Equal(0, juego.Campo<int>("coloresResueltos"));
		}
	}

	[Fact]
	public void OtroMovimientoRetiraLaConfirmacionDeCruce()
	{
		using (var juego = Juego.Empezar("menuItem4"))
		{
			juego.Unir(2, 2, D, D, D, R, R, R, U);
			juego.Unir(4, 3, L, D, D);
			// Right toward yellow's endpoint is blocked but still cancels the pending crossing.
			juego.Teclas(R);
			Assert.False(juego.Campo<bool>("esperandoConfirmacion2"));
			Assert.Equal("3,4", juego.Cursor);
			// Down therefore asks again instead of crossing: the cursor stays, and green survives.
			juego.Teclas(D);
			Assert.Equal("3,4", juego.Cursor);
			Assert.NotNull(juego.Campo<casilla[][]>("arrayJugadas")[0]);
		}
	}

	[Fact]
	public void UnirTodosLosColoresGanaYSigueOtroTableroDelMismoNivel()
	{
		using (var juego = Juego.Empezar("menuItem4"))
		{
			// The 30 ticks show that the practice clock is reset after a win.
			juego.Eventos("EventoTimer", 30);
			juego.ResolverTablero0();
			// Board 0 is won, and board 1 of the same level follows.
			Assert.Equal(new[] { 0, 1 }, juego.Campo<System.Collections.Generic.List<int>>("panelesUsados"));
			Assert.Equal(0, juego.Campo<int>("dificultadActual"));
			Assert.All(juego.Campo<casilla[][]>("arrayJugadas"), Assert.Null);
			Assert.Equal(0, juego.Campo<int>("contadorTimer1"));
			foreach (casilla c in new panelesConexion().devolverPanel(0, 1))
				Assert.Equal(c.devNumColor(), juego.Color(2 + c.devi(), 2 + c.devj()));
			// Green's path cell (2,3) from board 0 is cleared on the new board.
			Assert.Equal(0, juego.Color(2, 3));
		}
	}

	[Fact]
	public void UnaPartidaNuevaConTableroPreguntaYNoLoConserva()
	{
		using (var juego = Juego.Empezar("menuItem4"))
		{
			// menuItem5 would start Genio; answering No keeps the current beginner board.
			var mensajes = Juego.Responder(DialogResult.No, () => juego.Menu("menuItem5"));
			Assert.Equal(new[] { "Nuevo: ¿Desea empezar una partida nueva?" }, mensajes);
			Assert.Equal(0, juego.Campo<int>("dificultadActual"));
			Assert.Equal("Principiante", juego.Campo<Label>("labelDificultad").Text);
			Assert.Equal(1, juego.Color(2, 2));
		}
	}

	[Fact]
	public void UnaPartidaNuevaDuranteElMarcadorLoCierraYSeJuegaConTeclas()
	{
		using (var juego = Juego.Empezar("menuItem2"))
		{
			juego.ResolverTablero0();
			// The 31 ticks finish the tally, so the panel is waiting for a key.
			juego.Eventos("EventoTimer4", 31);
			juego.Tablero(0);
			// Yes to the new-game question closes the tally panel, stops timer4 and resets the
			// points.
			Juego.Responder(DialogResult.Yes, () => juego.Menu("menuItem4"));
			Assert.False(juego.Campo<Timer>("timer4").Enabled);
			Assert.False(juego.Campo<Panel>("panelPuntuacion").Visible);
			Assert.Equal(0, juego.Campo<int>("puntos"));
			// Keys now move the cursor instead of answering the panel: Down goes from (2,2) to
			// (2,3).
			juego.Teclas(D);
			Assert.Equal("2,3", juego.Cursor);
		}
	}
}

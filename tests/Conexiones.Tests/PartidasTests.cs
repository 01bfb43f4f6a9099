/*
 * Saves and loads challenge games through the five slot pictures. Guardar and Cargar open the save
 * panel (menuItem10) or the load panel (menuItem11) and click a slot, while Responder answers the
 * message box. The tests check the file written to the build folder and how each slot's Tag and
 * image follow its file. They also check that loading restores the clock, the score, the joined
 * paths, a path being drawn and a pending crossing. A file that fails to parse must leave the game
 * stopped and the slot full.
 */
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using com.savour.games;
using Xunit;

/// <summary>Save slots: saving a challenge game and loading it back.</summary>
public class PartidasTests
{
	static readonly Keys D = Keys.Down, U = Keys.Up, L = Keys.Left, R = Keys.Right;

	/// <summary>
	/// Returns the caption and text of each message box; respuesta answers overwrite questions and
	/// notices alike.
	/// </summary>
	static List<string> Guardar(Juego juego, string hueco, DialogResult respuesta = DialogResult.Yes)
	{
		juego.Menu("menuItem10");
		return Juego.Responder(respuesta, () => juego.Clic(hueco));
	}

	static List<string> Cargar(Juego juego, string hueco)
	{
		juego.Menu("menuItem11");
		return Juego.Responder(DialogResult.Yes, () => juego.Clic(hueco));
	}

	/// <summary>
	/// A Stack enumerates from the top, so the string runs from the head of the path being drawn
	/// back to its start, each cell printed as i-j_color.
	/// </summary>
	static string Pila(Juego juego) => string.Join(" ", juego.Campo<Stack<casilla>>("pilaCasillas"));

	[Fact]
	public void GuardarEscribeLaPartidaLaTerminaYMarcaElHueco()
	{
		using (var juego = Juego.Empezar("menuItem2"))
		{
			juego.Unir(2, 2, D, D, D, R, R, R, U);
			// Saving shows a notice, writes Partida2.sav and ends the game.
			Assert.Equal(new[] { "Guardar: Partida guardada" }, Guardar(juego, "pictureGuardar2"));
			Assert.True(File.Exists(Path.Combine(Juego.Carpeta, "Partida2.sav")));
			Assert.True(juego.Campo<bool>("finJuego"));
			Assert.True(juego.Campo<PictureBox>("fondoInicial").Visible);
			Assert.False(juego.Campo<MenuItem>("menuItem10").Enabled);
			var hueco = juego.Campo<PictureBox>("pictureGuardar2");
			// Tag holds whether the slot has a file, and the image switches to imageListGuardar
			// image 5.
			Assert.True((bool)hueco.Tag);
			Assert.Equal(Juego.Pixel(juego.Campo<ImageList>("imageListGuardar").Images[5]), Juego.Pixel(hueco.Image));

			// A full slot asks first; No leaves the game running and the file as it was.
			string antes = File.ReadAllText(Path.Combine(Juego.Carpeta, "Partida2.sav"));
			// A new challenge gives the overwrite question a running game to keep.
			juego.Tablero(0);
			juego.Menu("menuItem2");
			Assert.Equal(new[] { "Guardar: ¿Desea sobreescribir la partida guardada?" }, Guardar(juego, "pictureGuardar2", DialogResult.No));
			Assert.False(juego.Campo<bool>("finJuego"));
			Assert.Equal(antes, File.ReadAllText(Path.Combine(Juego.Carpeta, "Partida2.sav")));
		}
		using (var juego = Juego.Empezar("menuItem4"))
		{
			// In practice (menuItem4), saving is refused with a notice and the panel never opens.
			var mensajes = Juego.Responder(DialogResult.OK, () => juego.Menu("menuItem10"));
			Assert.Equal(new[] { "Atencion!: Solo se puede guardar partida en Desafio" }, mensajes);
			Assert.False(juego.Campo<Panel>("panelGuardar").Visible);
		}
	}

	[Fact]
	public void CargarDevuelveElTableroYLaPartidaSigueHastaGanarlo()
	{
		using (var juego = Juego.Empezar("menuItem2"))
		{
			// 103 ticks are 10 whole seconds plus 3, leaving contadorTimer1 at 110 and tickTimer
			// at 3.
			juego.Eventos("EventoTimer", 103);
			juego.Poner("puntos", 40);
			juego.Poner("tiempoExtra", 7);
			juego.Unir(2, 2, D, D, D, R, R, R, U);
			// Red is left open at (6,3), so an unfinished path goes into the file.
			juego.Unir(4, 3, R, R);
			Guardar(juego, "pictureGuardar4");

			// Loading while a game runs asks first.
			juego.Tablero(5);
			juego.Menu("menuItem2");
			juego.Menu("menuItem11");
			// Slot 1 is empty: the click does nothing, and the panel stays open.
			juego.Clic("pictureGuardar1");
			Assert.True(juego.Campo<Panel>("panelGuardar").Visible);
			// No keeps the running game and the slot full.
			Juego.Responder(DialogResult.No, () => juego.Clic("pictureGuardar4"));
			Assert.True((bool)juego.Campo<PictureBox>("pictureGuardar4").Tag);
			var mensajes = Juego.Responder(DialogResult.Yes, () => juego.Clic("pictureGuardar4"));
			Assert.Equal(new[] { "Cargar: Se perdera la partida en curso. ¿Desea cargar la partida?" }, mensajes);

			// The cursor returns to red's head at (6,3). panelesUsados comes back as the saved
			// {0}, not the board 5 drawn since.
			Assert.Equal("6,3", juego.Cursor);
			Assert.Equal(40, juego.Campo<int>("puntos"));
			Assert.Equal(7, juego.Campo<int>("tiempoExtra"));
			Assert.Equal(30, juego.Campo<int>("bonus"));
			Assert.Equal(110, juego.Campo<int>("contadorTimer1"));
			Assert.Equal(3, juego.Campo<int>("tickTimer"));
			Assert.Equal(new[] { 0 }, juego.Campo<List<int>>("panelesUsados"));
			// Green stays joined (colour 11 on (3,5)), and red's open path is back on the stack,
			// head first.
			Assert.Equal(1, juego.Campo<int>("coloresResueltos"));
			Assert.Equal(11, juego.Color(3, 5));
			Assert.Equal("6-3_12 5-3_12 4-3_2", Pila(juego));
			Assert.Equal(12, juego.Color(5, 3));
			Assert.True(juego.Campo<Timer>("timer1").Enabled);
			// Loading deletes the file and marks the slot empty.
			Assert.False(File.Exists(Path.Combine(Juego.Carpeta, "Partida4.sav")));
			Assert.False((bool)juego.Campo<PictureBox>("pictureGuardar4").Tag);
			Assert.False(juego.Campo<PictureBox>("fondoInicial").Visible);

			// Two Downs finish red at (6,5); joining yellow then wins the board.
			juego.Teclas(D, D);
			juego.Unir(4, 4, L, U, U, R, R, R, R, D, D, D);
			Assert.True(juego.Campo<Panel>("panelPuntuacion").Visible);
			// Extra time after the win is the loaded 7 plus the 110 seconds left on the clock:
			// 117.
			Assert.Equal(117, juego.Campo<int>("tiempoExtra"));

			// An empty slot does nothing and the close button returns.
			juego.Menu("menuItem11");
			// Slot 4 was emptied by loading, so clicking it leaves the panel as it was.
			juego.Clic("pictureGuardar4");
			Assert.True(juego.Campo<Panel>("panelGuardar").Visible);
			juego.Clic("botonCerrarGuardar");
			Assert.NotSame(juego.Campo<Panel>("panelGuardar"), juego.Form.Controls[0]);
		}
	}

	[Fact]
	public void UnArchivoQueNoSeLeeNoEmpiezaPartidaNiVaciaElHueco()
	{
		using (var juego = Juego.Empezar("menuItem2"))
		{
			Guardar(juego, "pictureGuardar3");
			string ruta = Path.Combine(Juego.Carpeta, "Partida3.sav");
			// Keeps the first 12 lines and makes the 13th a value that cannot be parsed, so
			// loading stops with a FormatException.
			File.WriteAllLines(ruta, File.ReadAllLines(ruta).Take(12).Concat(new[] { "Fals" }));
			var mensajes = Cargar(juego, "pictureGuardar3");
			Assert.StartsWith("error en CargarDatosPartida(): System.FormatException", Assert.Single(mensajes));
			// The failed load leaves the game over, the clock stopped and the slot still marked
			// full.
			Assert.True(juego.Campo<bool>("finJuego"));
			Assert.False(juego.Campo<Timer>("timer1").Enabled);
			Assert.True(juego.Campo<PictureBox>("fondoInicial").Visible);
			Assert.False(juego.Campo<MenuItem>("menuItem10").Enabled);
			Assert.True((bool)juego.Campo<PictureBox>("pictureGuardar3").Tag);
			// The file is closed again: it opens with no sharing.
			using (new FileStream(ruta, FileMode.Open, FileAccess.ReadWrite, FileShare.None)) { }
		}
	}

	[Fact]
	public void TrasReiniciarElIdiomaEscogidoEnseniaLosHuecosDeLaCarpeta()
	{
		// A Juego with cleanup deletes every slot file and closes at once.
		using (new Juego()) { }
		// Partida3.sav is then created with no content; the next Juego skips cleanup, so the file
		// stays.
		File.WriteAllText(Path.Combine(Juego.Carpeta, "Partida3.sav"), "");
		using (var juego = new Juego(false))
		{
			// Choosing a language marks the slots from the files in the folder: only slot 3 is
			// full.
			juego.Clic("imagenBanderaIng");
			var imagenes = juego.Campo<ImageList>("imageListGuardar").Images;
			var huecos = Enumerable.Range(1, 5).Select(n => juego.Campo<PictureBox>("pictureGuardar" + n)).ToArray();
			Assert.Equal(new[] { false, false, true, false, false }, huecos.Select(h => (bool)h.Tag));
			// Here a full slot shows imageListGuardar image 8 and an empty slot image 2.
			Assert.Equal(Juego.Pixel(imagenes[8]), Juego.Pixel(huecos[2].Image));
			Assert.Equal(Juego.Pixel(imagenes[2]), Juego.Pixel(huecos[0].Image));
			Assert.NotEqual(Juego.Pixel(huecos[2].Image), Juego.Pixel(huecos[0].Image));
		}
	}

	[Fact]
	public void ElArchivoConservaLaPartidaSinCaminoAbiertoYConUnCrucePendiente()
	{
		using (var juego = Juego.Empezar("menuItem2"))
		{
			// Nothing open: the joined path alone comes back.
			juego.Unir(2, 2, D, D, D, R, R, R, U);
			Guardar(juego, "pictureGuardar1");
			Cargar(juego, "pictureGuardar1");
			// Saved with no path open, the game loads with nothing picked, an empty stack and the
			// cursor at green's far end (5,4).
			Assert.Null(juego.Campo<casilla>("casColorActual"));
			Assert.Equal("", Pila(juego));
			Assert.Equal("5,4", juego.Cursor);

			// A crossing waiting for its confirmation: the second move goes through after loading.
			juego.Unir(4, 3, L, D, D);
			Assert.True(juego.Campo<bool>("esperandoConfirmacion2"));
			Guardar(juego, "pictureGuardar1");
			Cargar(juego, "pictureGuardar1");
			// The pending crossing, the green cell it targets (casAux) and red's stack all survive
			// saving and loading.
			Assert.True(juego.Campo<bool>("esperandoConfirmacion2"));
			Assert.Equal("3-5_11", juego.Campo<casilla>("casAux").ToString());
			Assert.Equal("3-4_12 3-3_12 4-3_2", Pila(juego));
			// The second Down now crosses: (3,5) turns red (12), and green's joined path is
			// erased.
			juego.Teclas(D);
			Assert.Equal(12, juego.Color(3, 5));
			Assert.Null(juego.Campo<casilla[][]>("arrayJugadas")[0]);

			// A pick saved before any move can still be dropped with Enter after loading.
			juego.Teclas(Keys.Return, Keys.Return);
			// Unir with no keys only picks red's endpoint at (6,5), with no move yet.
			juego.Unir(6, 5);
			Guardar(juego, "pictureGuardar1");
			Cargar(juego, "pictureGuardar1");
			Assert.Equal("6-5_2", juego.Campo<casilla>("casColorActual").ToString());
			// Enter on the same endpoint drops the pick, as it would before saving.
			juego.Teclas(Keys.Return);
			Assert.Null(juego.Campo<casilla>("casColorActual"));
		}
	}
}

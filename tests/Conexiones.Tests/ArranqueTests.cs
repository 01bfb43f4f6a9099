/*
 * Checks the start-up behaviour of the game window through the Juego driver: choosing a language,
 * falling back when a language file is missing, the help and About pages, and exit. Each test
 * builds its own Juego in a using block, so the form is closed afterwards. The browser tests first
 * put a recording script named IExplore.exe at the head of PATH. Whatever the game launches then
 * writes its arguments to a file, and Esperar polls that file.
 */
using System;
using System.IO;
using System.Windows.Forms;
using Xunit;

/// <summary>Start, language, help, about and exit.</summary>
public class ArranqueTests
{
	/// <summary>Puts a recording IExplore.exe first on PATH; returns the file it writes its arguments to.</summary>
	static string NavegadorQueApunta()
	{
		// The folder is fixed, so every test reuses the same script and the same record file.
		string dir = Path.Combine(Path.GetTempPath(), "conexiones-navegador");
		Directory.CreateDirectory(dir);
		string registro = Path.Combine(dir, "abierto");
		// Deleting the previous record first keeps Esperar from returning the argument left by an
		// earlier test.
		File.Delete(registro);
		string script = Path.Combine(dir, "IExplore.exe");
		// The script writes all its arguments, joined by spaces, into the record file; like the
		// chmod call and the ':' separator below, it relies on a POSIX shell.
		File.WriteAllText(script, "#!/bin/sh\necho \"$*\" > " + registro + "\n");
		// Waiting for chmod matters because the game may launch the script as soon as this method
		// returns.
		System.Diagnostics.Process.Start("chmod", "+x " + script).WaitForExit();
		string path = Environment.GetEnvironmentVariable("PATH");
		// Prepending only when the folder is not already first keeps PATH from growing with each
		// test in the same process.
		if (!path.StartsWith(dir)) Environment.SetEnvironmentVariable("PATH", dir + ":" + path);
		return registro;
	}

	static string Esperar(string archivo)
	{
		// Polls at most 100 times at 50 ms, about five seconds; if the file never appears,
		// ReadAllText throws and the test fails.
		for (int n = 0; n < 100 && !File.Exists(archivo); n++) System.Threading.Thread.Sleep(50);
		// The extra pause lets the script finish writing after the file has been created.
		System.Threading.Thread.Sleep(100);
		return File.ReadAllText(archivo).Trim();
	}

	[Fact]
	public void AlEmpezarElSelectorDeIdiomaEstaDelanteYLosMenusDeJuegoApagados()
	{
		using (var juego = new Juego())
		{
			// Index 0 of Controls is the top of the z-order, so this checks that the language
			// panel is in front.
			Assert.Same(juego.Campo<Panel>("panelEscogerIdioma"), juego.Form.Controls[0]);
			Assert.True(juego.Campo<Panel>("panelEscogerIdioma").Visible);
			// The three game menus stay disabled until a flag is chosen.
			Assert.False(juego.Campo<MenuItem>("menuItem3").Enabled);
			Assert.False(juego.Campo<MenuItem>("menuItem17").Enabled);
			Assert.False(juego.Campo<MenuItem>("menuItem18").Enabled);
		}
	}

	[Fact]
	public void LaBanderaEspaniolaDejaLosTextosEnEspaniolYEnseniaLaImagenDeInicio()
	{
		using (var juego = new Juego())
		{
			juego.Clic("imagenBanderaEsp");
			Assert.True(juego.Campo<MenuItem>("menuItem3").Enabled && juego.Campo<MenuItem>("menuItem17").Enabled && juego.Campo<MenuItem>("menuItem18").Enabled);
			Assert.Equal("&Practicar", juego.Campo<MenuItem>("menuItem3").Text);
			// idiomaEspaniol is an int flag: 1 after the Spanish flag and 0 after the English one.
			Assert.Equal(1, juego.Campo<int>("idiomaEspaniol"));
			Assert.False(juego.Campo<Panel>("panelEscogerIdioma").Visible);
			Assert.True(juego.Campo<PictureBox>("fondoInicial").Visible);
		}
	}

	[Fact]
	public void LaBanderaInglesaPoneEnInglesCadaTextoDelArchivo()
	{
		using (var juego = new Juego())
		{
			juego.Clic("imagenBanderaIng");
			Assert.Equal("Game", juego.Campo<MenuItem>("mnuPartida").Text);
			Assert.Equal("&Practice", juego.Campo<MenuItem>("menuItem3").Text);
			Assert.Equal("&Hall of Fame", juego.Campo<MenuItem>("menuItem9").Text);
			Assert.Equal("Extra Time: ", juego.Campo<Label>("labelTextoTiempoE").Text);
			Assert.Equal("Click to continue", juego.Campo<Label>("labelMarcadorPulsar").Text);
			Assert.Equal("Confirm?", juego.Campo<string>("textoLabelConfirmar"));
			Assert.Equal("Do you want to overwrite the saved game?", juego.Campo<string>("textoMensajeSobreEscribirPartida"));
			Assert.Equal(0, juego.Campo<int>("idiomaEspaniol"));
			// menuItem19 opens About; in English the English background shows instead of the
			// Spanish one.
			juego.Menu("menuItem19");
			Assert.True(juego.Campo<PictureBox>("fondoAcercaDeIng").Visible);
			Assert.False(juego.Campo<PictureBox>("fondoPanelAcercaDe").Visible);
			juego.Clic("botonCerrarAcercaDe");
			// Tablero(0) fixes the next random board before menuItem4 starts practice.
			juego.Tablero(0);
			juego.Menu("menuItem4");
			Assert.Equal("Beginner", juego.Campo<Label>("labelDificultad").Text);
		}
	}

	[Fact]
	public void SinArchivoDeIdiomaSaleElMensajeYElJuegoSigueUsable()
	{
		// The file is moved aside rather than deleted, and the finally block puts it back so later
		// tests still find it.
		string archivo = Path.Combine(Juego.Carpeta, "Ingles.txt");
		File.Move(archivo, archivo + ".aparte");
		try
		{
			using (var juego = new Juego())
			{
				// Responder answers the missing-file box with OK and returns its caption and text.
				var mensajes = Juego.Responder(DialogResult.OK, () => juego.Clic("imagenBanderaIng"));
				Assert.Equal(new[] { "Error: Language file didn't find" }, mensajes);
				Assert.True(juego.Campo<MenuItem>("menuItem3").Enabled);
				// With the file missing, the texts stay Spanish and the game still reaches the
				// start image.
				Assert.Equal("&Practicar", juego.Campo<MenuItem>("menuItem3").Text);
				Assert.True(juego.Campo<PictureBox>("fondoInicial").Visible);
			}
		}
		finally { File.Move(archivo + ".aparte", archivo); }
	}

	[Fact]
	public void ComoJugarAbreLaPaginaDeAyudaEnElNavegador()
	{
		string registro = NavegadorQueApunta();
		using (var juego = new Juego())
		{
			juego.Clic("imagenBanderaEsp");
			juego.Menu("menuItem1");
			string pagina = Esperar(registro);
			// The browser receives the full path of ComoJugar.htm in the build folder.
			Assert.Equal(Path.Combine(Juego.Carpeta, "ComoJugar.htm"), pagina);
			Assert.Contains("<h1>Como jugar</h1>", File.ReadAllText(pagina));
		}
	}

	[Fact]
	public void AcercaDePausaElRelojAbreLaWebYAlCerrarVuelveDondeEstaba()
	{
		string registro = NavegadorQueApunta();
		using (var juego = Juego.Empezar("menuItem2"))
		{
			var panel = juego.Campo<Panel>("panelAcercaDe");
			juego.Menu("menuItem19");
			// About comes to the front, and the game clock timer1 stops while it shows.
			Assert.Same(panel, juego.Form.Controls[0]);
			Assert.True(panel.Visible);
			Assert.False(juego.Campo<Timer>("timer1").Enabled);
			juego.Clic("botonWebAcercaDe");
			Assert.Equal("http://www.savour.com", Esperar(registro));
			juego.Clic("botonCerrarAcercaDe");
			// Closing sends the panel back and resumes timer1, because the game was running.
			Assert.NotSame(panel, juego.Form.Controls[0]);
			Assert.True(juego.Campo<Timer>("timer1").Enabled);

			// A game that has ended stays ended, behind the about page and the save slots alike.
			juego.Poner("finJuego", true);
			// timer1 is switched off by hand as at game end; closing About or the save slots
			// (menuItem11) must then leave it off.
			juego.Campo<Timer>("timer1").Enabled = false;
			juego.Menu("menuItem19");
			juego.Clic("botonCerrarAcercaDe");
			Assert.False(juego.Campo<Timer>("timer1").Enabled);
			juego.Menu("menuItem11");
			juego.Clic("botonCerrarGuardar");
			Assert.False(juego.Campo<Timer>("timer1").Enabled);
		}
	}

	[Fact]
	public void SalirCierraLaVentana()
	{
		using (var juego = new Juego())
		{
			juego.Clic("imagenBanderaEsp");
			juego.Menu("menuItem16");
			// menuItem16 closes the form; Juego.Dispose skips Close when the form is already
			// disposed.
			Assert.True(juego.Form.IsDisposed);
		}
	}
}

using System;
using System.Collections;
using System.Collections.Generic;
using System.IO;
using System.Reflection;
using System.Windows.Forms;
using com.savour.games;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

/// <summary>
/// Drives the real form as Program starts it: a shown Conexiones, its menus, clicks and keys raised
/// through the controls' own events, and its private state and timer handlers by reflection.
/// </summary>
sealed class Juego : IDisposable
{
	public static readonly string Carpeta = AppDomain.CurrentDomain.BaseDirectory;
	const BindingFlags Privado = BindingFlags.NonPublic | BindingFlags.Instance;
	public readonly Conexiones Form;

	public Juego(bool limpiar = true)
	{
		if (limpiar)
			foreach (string archivo in new[] { "SalonFama.txt", "Partida1.sav", "Partida2.sav", "Partida3.sav", "Partida4.sav", "Partida5.sav" })
				File.Delete(Path.Combine(Carpeta, archivo));
		Form = new Conexiones();
		Form.Show();
		Application.DoEvents();
	}

	public T Campo<T>(string nombre) => (T)typeof(Conexiones).GetField(nombre, Privado).GetValue(Form);
	public void Poner(string nombre, object valor) => typeof(Conexiones).GetField(nombre, Privado).SetValue(Form, valor);
	public object Llamar(string nombre, params object[] args) => typeof(Conexiones).GetMethod(nombre, Privado).Invoke(Form, args);
	public void Evento(string manejador) => Llamar(manejador, null, EventArgs.Empty);
	public void Eventos(string manejador, int veces) { for (int n = 0; n < veces; n++) Evento(manejador); }
	public void Menu(string item) => Campo<MenuItem>(item).PerformClick();
	public void Clic(string control) => Lanzar(Campo<Control>(control), "OnClick", EventArgs.Empty);
	public void Teclas(params Keys[] teclas) { foreach (Keys k in teclas) Lanzar(Form, "OnKeyDown", new KeyEventArgs(k)); }
	public static System.Drawing.Color Pixel(System.Drawing.Image imagen) => ((System.Drawing.Bitmap)imagen).GetPixel(10, 10);
	public PictureBox Casilla(int i, int j) => Campo<PictureBox[,]>("casillas")[i, j];
	public int Color(int i, int j) => ((casilla)Casilla(i, j).Tag).devNumColor();
	public string Cursor { get { var c = (casilla)Campo<PictureBox>("casillaActiva").Tag; return c.devi() + "," + c.devj(); } }
	public void Pulsar(int i, int j) => Lanzar(Casilla(i, j), "OnMouseDown", new MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0));
	public void DobleClic(int i, int j) => Lanzar(Casilla(i, j), "OnDoubleClick", EventArgs.Empty);

	/// <summary>The boards drawn at random are n, n+1, ... of their level.</summary>
	public void Tablero(int n) => Poner("aleatorio", new Fijo(n));

	/// <summary>Presses Enter on (i,j) and then the arrow keys of camino.</summary>
	public void Unir(int i, int j, params Keys[] camino) { Pulsar(i, j); Teclas(Keys.Return); Teclas(camino); }

	/// <summary>
	/// Joins board 0 of level 0, which sits at (2,2): green (2,2)-(5,4), red (4,3)-(6,5) and
	/// yellow (4,4)-(7,5).
	/// </summary>
	public void ResolverTablero0()
	{
		Unir(2, 2, Keys.Down, Keys.Down, Keys.Down, Keys.Right, Keys.Right, Keys.Right, Keys.Up);
		Unir(4, 3, Keys.Right, Keys.Right, Keys.Down, Keys.Down);
		Unir(4, 4, Keys.Left, Keys.Up, Keys.Up, Keys.Right, Keys.Right, Keys.Right, Keys.Right, Keys.Down, Keys.Down, Keys.Down);
	}

	/// <summary>Spanish chosen, then the menu item clicked with board n to come.</summary>
	public static Juego Empezar(string item, int n = 0)
	{
		var juego = new Juego();
		juego.Clic("imagenBanderaEsp");
		juego.Tablero(n);
		juego.Menu(item);
		return juego;
	}

	/// <summary>
	/// Runs accion while every message box it opens is answered with respuesta; returns the texts
	/// of the boxes, caption first.
	/// </summary>
	public static List<string> Responder(DialogResult respuesta, Action accion)
	{
		var vistos = new List<string>();
		var reloj = new Timer { Interval = 50 };
		reloj.Tick += (s, e) =>
		{
			foreach (Form f in new ArrayList(Application.OpenForms))
				if (!(f is Conexiones))
				{
					var texto = f.GetType().GetField("msgbox_text", Privado);
					vistos.Add(f.Text + ": " + (texto == null ? "" : texto.GetValue(f)));
					f.DialogResult = respuesta;
				}
		};
		reloj.Start();
		try { accion(); } finally { reloj.Dispose(); }
		return vistos;
	}

	static void Lanzar(Control c, string evento, EventArgs e) =>
		c.GetType().GetMethod(evento, Privado, null, new[] { e.GetType() }, null).Invoke(c, new object[] { e });

	public void Dispose()
	{
		if (!Form.IsDisposed) Form.Close();
		Form.Dispose();
	}
}

sealed class Fijo : Random
{
	int n;
	public Fijo(int n) { this.n = n; }
	public override int Next(int maximo) => n++ % maximo;
}

using System;

namespace com.savour.games
{
	public class casilla
	{
		private int i, j, numColor;

		// Constructor sin datos.
		// Crea una casilla con i = 0, j = 0 y numColor = 0.
		public casilla (){
			this.i = 0;
			this.j = 0;
			this.numColor = 0;
		}

		// Constructor con datos.
		// Crea una casilla con i = x, j = y y numColor = c.
		public casilla (int x, int y, int c){
			this.i = x;
			this.j = y;
			this.numColor = c;
		}

		// Modifica el color de la casilla.
		public void modificarNumColor(int color){
			this.numColor = color;
		}

		// Devuelve i.
		public int devi(){
			return this.i;
		}

		// Devuelve j.
		public int devj(){
			return this.j;
		}

		// Devuelve numColor.
		public int devNumColor(){
			return this.numColor;
		}
		
		//Devuelve un String con los datos de la casilla (i - j _ numColor)
		public override string ToString(){
			// For example, i=3, j=5, numColor=2 gives "3-5_2".
			return  this.i + "-" + this.j +"_"+ this.numColor;
		}
		
		// Devuelve true si dos casillas son iguales, es decir, si tienen las mismas i, j y numColor.
		// Devuelve false en caso contrario.
		public bool iguales(casilla c){
			// Compares by value over all three fields, not by reference; a null argument throws
			// NullReferenceException.
			return (i == c.devi()) && (j == c.devj()) && (numColor == c.devNumColor());
		}
	}
}

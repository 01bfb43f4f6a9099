namespace com.savour.games
{
	/// <summary>
	/// High-score entry pairing a score with a name; either can be replaced later, and neither is
	/// checked.
	/// </summary>
	public class entradaHOF
	{
		private int puntuacion;
		private string nombre;
		//constructor
		public entradaHOF(int puntos, string name){
			puntuacion=puntos;
			nombre=name;
		}

		//metodos
		//Devuelve la puntuacion
		public int devPuntuacion(){
			return puntuacion;
		}
		//Devuelve el nombre
		public string devNombre(){
			return nombre;
		}
		//cambia la puntuacion que tiene por la puntuacion que le llega en el parámetro puntos
		public void cambiarPuntuacion(int puntos){
			puntuacion=puntos;
		}
		//cambia el nombre que tiene por el que le llega en el parámetro name
		public void cambiarNombre(string name){
			nombre=name;
		}
		
	}
}

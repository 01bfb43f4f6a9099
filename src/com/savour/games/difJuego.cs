namespace com.savour.games
{
	/// <summary>
	/// Difficulty settings: bonus, time, level-change value, a label per language and a start and
	/// end range in i and j.
	/// </summary>
	public class difJuego
	{
		private int bonus;
		private int tiempo;
		private int cambioNivel;
		private string dificultadEspaniol;
		private string dificultadIngles;
		private int inicioI;
		private int inicioJ;
		private int finI;
		private int finJ;

		//constructor
		public difJuego(){
			bonus = 1;
			tiempo = 1;
			cambioNivel = 1;
			dificultadEspaniol = "";
			dificultadIngles = "";
			inicioI = 0;
			inicioJ = 0;
			// Default range runs from 0,0 to 10,7 with empty labels.
			finI = 10;
			finJ = 7;
		}
		public difJuego(int bono, int time, int cambiodif, string esp, string ing,int iniI, int iniJ, int finalI, int finalJ){
			bonus = bono;
			tiempo = time;
			cambioNivel = cambiodif;
			dificultadEspaniol = esp;
			dificultadIngles = ing;
			inicioI = iniI;
			inicioJ = iniJ;
			finI=finalI;
			finJ=finalJ;
		}
		
		//metodos
		//devuelve el bonus
		public int getBonus(){
			return bonus;
		}

		//devuelve el tiempo
		public int getTiempo(){
			return tiempo;
		}

		//devuelve cuando se pasa de nivel
		public int getCambioNivel(){
			return cambioNivel;
		}

		//devuelve la dificultad, según el lenguaje en el que este el juego.
		public string getDificultad(int espaniol){
			string salida;

			// Only 1 selects the Spanish label; 0 or any other value returns the English one.
			if(espaniol==1){
				salida= this.dificultadEspaniol;
			}else{
				salida= this.dificultadIngles;
			}
			return salida;
		}

		//devuelve la inicioI
		public int getInicioI(){
			return inicioI;
		}
		//devuelve la inicioJ
		public int getInicioJ(){
			return inicioJ;
		}
		//devuelve la finI
		public int getFinI(){
			return finI;
		}
		//devuelve la finJ
		public int getFinJ(){
			return finJ;
		}
	}
}

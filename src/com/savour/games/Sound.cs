using System;
using System.Media;

namespace com.savour.games
{
	/// <summary>
	/// Sonido WAV del juego: Play lo reproduce sin esperar y Stop calla el que este sonando,
	/// aunque lo haya empezado otra instancia.
	/// </summary>
	public class Sound
	{
		private static SoundPlayer sonando;
		private string path;

		public Sound(string path){
			this.path = path;
		}

		public void Play(){
			sonando = new SoundPlayer(path);
			sonando.Play();
		}

		public void Stop(){
			if (sonando != null){
				sonando.Stop();
			}
		}
	}
}

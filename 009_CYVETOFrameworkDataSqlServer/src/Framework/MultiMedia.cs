using System.IO;
using System.Media;

namespace CYVETO.Framework.Utilities
{
	public class MultiMedia
	{
		/// <summary>
		/// Starts playing a WAV stream and returns at once.
		/// </summary>
		public static void PlayWavStream(Stream wavStream)
		{
			SoundPlayer player = new SoundPlayer(wavStream);
			player.Play();
		}
	}
}

using System.IO;
using System.Media;

namespace FullImageTest_CF2
{
    /// <summary>
    /// Plays a wave sound from a stream, such as an embedded resource. The player reads the stream
    /// as it plays, so the stream is left open.
    /// </summary>
    public class Sound
    {
        private SoundPlayer player;

        public Sound(Stream stream)
        {
            player = new SoundPlayer(stream);
        }

        public void Play()
        {
            player.Play();
        }
    }
}

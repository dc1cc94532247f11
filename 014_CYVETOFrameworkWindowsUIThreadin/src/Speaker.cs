using System;
using System.Runtime.InteropServices;


namespace CYVETO.Framework.WindowsUI.Threading
{
    /// <summary>
    /// Class provides access to the Windows MessageBeep function
    /// and produces a beep through the system speaker.
    /// </summary>
    class Speaker
    {
        /// <summary> 
        /// Plays a waveform sound. The waveform sound for each sound type is 
        /// identified by an entry in the registry. 
        /// <seealso cref="http://msdn.microsoft.com/library/default.asp?url=/library/en-us/multimed/htm/_win32_messagebeep.asp" />
        /// </summary> 
        /// <param name="tone">The sound type (tone)</param> 
        /// <returns><b>True</b>, if the function succeeds; otherwise, <b>false</b>.</returns> 
        [DllImport("user32.dll", EntryPoint = "MessageBeep")]
        public static extern bool Beep(Tones tone);

        /// <summary>
        /// Plays the default system sound.
        /// </summary>
        public static bool Beep()
        {
            // MB_OK is zero, which asks for the default system sound.
            return Beep(Tones.MB_OK);
        }

        /// <summary> 
        /// Specifies the sound type, as identified by an entry in the registry.  
        /// </summary> 
        [Flags()]
        public enum Tones : int
        {
            /// <summary> 
            /// SystemDefault
            /// </summary> 
            MB_OK = 0x00000000,
            /// <summary> 
            /// Critical Stop
            /// </summary> 
            MB_ICONHAND = 0x00000010,
            /// <summary> 
            /// Question
            /// </summary> 
            MB_ICONQUESTION = 0x00000020,
            /// <summary> 
            /// Excalamation
            /// </summary> 
            MB_ICONEXCLAMATION = 0x00000030,
            /// <summary> 
            /// Asterisk (Information)
            /// </summary> 
            MB_ICONASTERISK = 0x00000040,
        }
    }
}

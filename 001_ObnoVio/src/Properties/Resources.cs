using System.Drawing;

namespace ObnoVio.Properties
{
    /// <summary>
    /// The images WaitingForm names (their resource file is missing): both are the embedded blank
    /// placeholder bos.gif. sybenoWform must be an Image, since ResetGif selects its frames.
    /// </summary>
    internal static class Resources
    {
        static Image Bos() => Image.FromStream(typeof(Resources).Assembly.GetManifestResourceStream("ObnoVio.Properties.bos.gif"));

        internal static Image sybenoWform => Bos();

        internal static Image cancel72x72kırmızı_mouseup => Bos();
    }
}

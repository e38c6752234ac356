using System.Drawing;
using System.Windows.Forms;

namespace ObnoVio
{
    /// <summary>
    /// Asks for one value of the original card transaction (terminal id, reference or batch
    /// number, STAN): a caption, a text box holding the default text, OK and Cancel. The caller
    /// reads textBox1 after ShowDialog. Every caller passes 2 as the last argument, which changes
    /// nothing here. With Yanit set, ShowDialog answers with it at once and keeps the default text,
    /// without showing the window (a run with nobody at the screen, such as the tests).
    /// </summary>
    public class KartBilgi : Form
    {
        public static DialogResult? Yanit;

        public TextBox textBox1 = new TextBox();

        public new DialogResult ShowDialog() => Yanit ?? base.ShowDialog();

        public KartBilgi(string baslik, string varsayilan, int n)
        {
            Button tamam = new Button { Text = "Tamam", DialogResult = DialogResult.OK, Location = new Point(116, 64) };
            Button iptal = new Button { Text = "İptal", DialogResult = DialogResult.Cancel, Location = new Point(197, 64) };
            textBox1.Text = varsayilan;
            textBox1.SetBounds(12, 32, 260, 20);
            Controls.AddRange(new Control[] { new Label { Text = baslik, Location = new Point(12, 10), AutoSize = true }, textBox1, tamam, iptal });
            Text = baslik;
            ClientSize = new Size(284, 96);
            FormBorderStyle = FormBorderStyle.FixedDialog;
            MaximizeBox = MinimizeBox = false;
            StartPosition = FormStartPosition.CenterScreen;
            AcceptButton = tamam;
            CancelButton = iptal;
        }
    }
}

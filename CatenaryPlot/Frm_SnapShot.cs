/*
 * Modal preview of a PNG plot image with a note box; OK returns `DialogResult.OK` and `UserNote`
 * exposes the typed text.
 */
using System.Drawing;
using System.IO;
using System.Windows.Forms;

namespace CatenaryPlot
{
    public partial class Frm_SnapShot : Form
    {
        public string UserNote => txt_note.Text;
        public Frm_SnapShot(byte[] plotImage, int snapshotNumber)
        {
            InitializeComponent();
            LoadPlot(plotImage);
            this.ControlBox = false;
        }

        /// <summary>
        /// Copies into a new Bitmap so the image no longer depends on the stream, which is disposed
        /// right after.
        /// </summary>
        public void LoadPlot(byte[] ImageBytes)
        {
            using (var ms = new MemoryStream(ImageBytes))
            {
                using (var img = Image.FromStream(ms))
                {
                    pb_snapshotplot.Image = new Bitmap(img);
                }
            }
        }

    }
}

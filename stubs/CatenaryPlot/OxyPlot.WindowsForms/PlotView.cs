// Stand-in for OxyPlot.WindowsForms.PlotView (the package is not served here). It shows its
// PlotModel by handing the drawing on to OxyPlot's own SkiaSharp renderer (PngExporter) at the
// control's size. Mouse pan, zoom and tracker are not provided.
using System.Drawing;
using System.IO;
using System.Windows.Forms;

namespace OxyPlot.WindowsForms
{
    public class PlotView : Control, IPlotView
    {
        private PlotModel model;
        private IController controller;
        private bool updateDataPending = true;

        public PlotView()
        {
            SetStyle(ControlStyles.AllPaintingInWmPaint | ControlStyles.OptimizedDoubleBuffer | ControlStyles.ResizeRedraw | ControlStyles.UserPaint, true);
        }

        /// <summary>
        /// A model is shown by one view at a time, so the old one is detached first.
        /// </summary>
        public PlotModel Model
        {
            get { return model; }
            set
            {
                if (model == value) return;
                if (model != null) ((IPlotModel)model).AttachPlotView(null);
                model = value;
                if (model != null) ((IPlotModel)model).AttachPlotView(this);
                InvalidatePlot(true);
            }
        }

        public PlotModel ActualModel { get { return model; } }
        Model IView.ActualModel { get { return model; } }
        public IController ActualController { get { return controller ?? (controller = new PlotController()); } }
        public OxyRect ClientArea { get { return new OxyRect(0, 0, ClientSize.Width, ClientSize.Height); } }

        /// <summary>
        /// PlotModel.InvalidatePlot ends here; the model is brought up to date on the next paint.
        /// </summary>
        public void InvalidatePlot(bool updateData)
        {
            updateDataPending |= updateData;
            Invalidate();
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            if (model == null || ClientSize.Width <= 0 || ClientSize.Height <= 0) return;
            ((IPlotModel)model).Update(updateDataPending);
            updateDataPending = false;
            using (var stream = new MemoryStream())
            {
                new OxyPlot.SkiaSharp.PngExporter { Width = ClientSize.Width, Height = ClientSize.Height }.Export(model, stream);
                stream.Position = 0;
                using (var image = Image.FromStream(stream))
                {
                    e.Graphics.DrawImage(image, 0, 0, image.Width, image.Height);
                }
            }
        }

        public void HideTracker() { }
        public void ShowTracker(TrackerHitResult trackerHitResult) { }
        public void HideZoomRectangle() { }
        public void ShowZoomRectangle(OxyRect rectangle) { }
        public void SetCursorType(CursorType cursorType) { }
        public void SetClipboardText(string text) { Clipboard.SetText(text); }
    }
}

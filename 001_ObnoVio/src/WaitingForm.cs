/*
 * Shows a borderless, always-on-top waiting window with an animated picture and a status line,
 * driven entirely by static flags that other threads set. Start launches visibilityChecker, which
 * polls every half second: while IsVisible is true it starts a message loop for staticForm once on
 * a dedicated thread, and while it is false it closes that form and builds a fresh one. Setting
 * stPaymentApplicationInfo waits for the shown form, fills its list with payment application
 * names, and starts IsBankSelectedMethod, which holds the status text at a waiting message until
 * IsBankSelected turns true. The list button or the cancel path sets that flag, and callers read
 * the chosen record from pstPaypmentApplicationInfoSelected.
 */
using System;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Drawing.Imaging;
using System.Linq;
using System.Text;
using System.Threading;
using System.Threading.Tasks;
using System.Windows.Forms;
using ObnoVio.Entegrasyon;
using ObnoVio.Properties;

namespace ObnoVio
{
    public class WaitingForm : Form
    {
        /// <summary>
        /// Reading returns the last array set; setting also drives the bank selection UI described
        /// below.
        /// </summary>
        public static ST_PAYMENT_APPLICATION_INFO[] stPaymentApplicationInfo
        {
            get => _stPaymenApplicationInfo;
            set
            {
                // Polls every 50 ms until a form exists and has a window handle, which happens
                // only once visibilityChecker has shown it, so Start must run with IsVisible true
                // before this setter is used, or the caller keeps waiting.
                while (staticForm == null || !staticForm.IsHandleCreated) { Thread.Sleep(TimeSpan.FromMilliseconds(50)); }

                // The flag is cleared before the waiting thread starts so that the thread's loop
                // runs until a new choice is made rather than ending on an old one.
                IsBankSelected = false;
                threadBankSelected = new Thread(IsBankSelectedMethod);
                threadBankSelected.Start();
                _stPaymenApplicationInfo = value;
                Thread.Sleep(TimeSpan.FromMilliseconds(250));

                // The list belongs to the form's message-loop thread, so a caller on another
                // thread marshals the fill onto that thread with Invoke.
                if (lboxOdemeUygulamasi.InvokeRequired && lboxOdemeUygulamasi.IsHandleCreated)
                    lboxOdemeUygulamasi.Invoke(new Action(() => { listeHazirla(value); }));
                else { listeHazirla(value); }
            }
        }
        /// <summary>
        /// Adds one item per record in array order, so a list index is also an array index in
        /// btnOdemeUygulamasi_Click. A name that decodes with Encoding.Default to exactly 24 NUL
        /// characters is shown as the fixed label instead.
        /// </summary>
        static void listeHazirla(ST_PAYMENT_APPLICATION_INFO[] list)
        {
            isCanceled = false;
            lboxOdemeUygulamasi.Visible = true;
            btnOdemeUygulamasi.Visible = true;
            lboxOdemeUygulamasi.Items.Clear();
            list.ToList().ForEach(sr => lboxOdemeUygulamasi.Items.Add(Encoding.Default.GetString(sr.name) == "".PadRight(24, '\0')
                        ? "Ödeme uygulaması" : Encoding.Default.GetString(sr.name)));

            lboxOdemeUygulamasi.Show();
            // With nothing to pick, selection is marked done so the waiting thread restores the
            // previous status text.
            if (lboxOdemeUygulamasi.Items.Count < 1) IsBankSelected = true;
        }

        public static ST_PAYMENT_APPLICATION_INFO[] stPaymentApplicatonInfoCopy
        {
            get => m_stPaymentApplicatonInfoCopy;
            set => m_stPaymentApplicatonInfoCopy = value;
        }

        public static byte numberOfTotalRecordsReceived
        {
            get => m_numberOfTotalRecordsReceived;
            set => m_numberOfTotalRecordsReceived = value;
        }

        /// <summary>
        /// Set by btnOdemeUygulamasi_Click to the array element at the clicked list index.
        /// </summary>
        public static ST_PAYMENT_APPLICATION_INFO pstPaypmentApplicationInfoSelected
        {
            get => m_pstPaypmentApplicationInfoSelected;
            set => m_pstPaypmentApplicationInfoSelected = value;
        }

        public static byte numberOfTotalRecords
        {
            get => m_numberOfTotalRecords;
            set => m_numberOfTotalRecords = value;
        }

        /// <summary>
        /// The controls are static so the static members can reach them; every new WaitingForm
        /// replaces them, so they always point at the latest form's controls.
        /// </summary>
        static ListBox lboxOdemeUygulamasi;
        static Button btnOdemeUygulamasi, btnOdemeIptal, btnYenimusteri;
        static PictureBox pictureBox1;
        /// <summary>
        /// Only createHandle assigns this.
        /// </summary>
        static WaitingForm staticForm;
        private IContainer components = null;

        static Task taskVisibilityChecker = null;
        static Task formVisibleTask = null;
        /// <summary>
        /// Replaced each time stPaymentApplicationInfo is set.
        /// </summary>
        public static Thread threadBankSelected = null;
        /// <summary>
        /// Set by the loop task to the thread that runs Application.Run for the form.
        /// </summary>
        public static Thread threadForm = null;
        /// <summary>
        /// Cleared by listeHazirla and set by the cancel path.
        /// </summary>
        public static bool isCanceled = false;
        /// <summary>
        /// Loop condition of IsBankSelectedMethod; the constructor, the list button, the cancel
        /// path and an empty list set it true.
        /// </summary>
        static bool IsBankSelected = false;

        static ST_PAYMENT_APPLICATION_INFO[] _stPaymenApplicationInfo;
        /// <summary>
        /// Drawn on the picture by PictureBox1_Paint; IsBankSelectedMethod overwrites it while a
        /// choice is pending.
        /// </summary>
        public static string BodyText = "...";
        public static bool IsVisible = false;
        /// <summary>
        /// PictureBox1_Paint disables the picture while this is true, which restarts the animation
        /// through EnabledChanged.
        /// </summary>
        public static bool IsMessage = false;
        public static bool IsRunning = true;
        /// <summary>
        /// Read only in the constructor, so a change takes effect when the next form is built.
        /// </summary>
        public static bool IsAutoBankSelected = true;
        public static bool IsOdemeIptal = false;
        /// <summary>
        /// Only when this is true, and entegreSinif is set, does cancelling call FisIptal and hide
        /// the form.
        /// </summary>
        public static bool IsYemekCeki = false;
	public static SybenoEntegrasyon entegreSinif;
        static ST_PAYMENT_APPLICATION_INFO[] m_stPaymentApplicatonInfoCopy;
        static byte m_numberOfTotalRecordsReceived;
        static ST_PAYMENT_APPLICATION_INFO m_pstPaypmentApplicationInfoSelected;
        static byte m_numberOfTotalRecords;

        /// <summary>
        /// InitializeComponent runs first so that Height already holds the fixed 480 used for
        /// layout: the list's top is 480 / 3 = 160.
        /// </summary>
        public WaitingForm()
        {
            InitializeComponent();
            btnOdemeUygulamasi = new Button();
            btnOdemeIptal = new Button();
            btnYenimusteri = new System.Windows.Forms.Button();
            lboxOdemeUygulamasi = new ListBox();
            pictureBox1 = new PictureBox();

            ((System.ComponentModel.ISupportInitialize)(pictureBox1)).BeginInit();

            #region lboxOdemeUygulamasi
            lboxOdemeUygulamasi.BorderStyle = BorderStyle.None;
            lboxOdemeUygulamasi.FormattingEnabled = true;
            lboxOdemeUygulamasi.Location = new Point(5, Height / 3);
            lboxOdemeUygulamasi.Name = "lboxOdemeUygulamasi";
            lboxOdemeUygulamasi.Size = new Size(250, 143);
            lboxOdemeUygulamasi.TabIndex = 0;
            lboxOdemeUygulamasi.Font = new Font("Calibri", 24F, FontStyle.Regular);
            #endregion
            #region btnOdemeUygulamasi
            btnOdemeUygulamasi.FlatAppearance.BorderColor = Color.LightBlue;
            btnOdemeUygulamasi.FlatStyle = FlatStyle.Flat;
            btnOdemeUygulamasi.Location = new Point(5, lboxOdemeUygulamasi.Location.Y + lboxOdemeUygulamasi.Height - btnOdemeUygulamasi.Size.Height);
            btnOdemeUygulamasi.Name = "btnOdemeUygulamasi";
            btnOdemeUygulamasi.Size = new Size(250, 36);
            btnOdemeUygulamasi.TabIndex = 1;
            btnOdemeUygulamasi.Text = "Banka Uygulamasını Seç";
            btnOdemeUygulamasi.UseVisualStyleBackColor = true;
            btnOdemeUygulamasi.Click += new EventHandler(btnOdemeUygulamasi_Click);
            #endregion
            #region btnOdemeIptal
            btnOdemeIptal.BackgroundImage = Resources.cancel72x72kırmızı_mouseup;
            btnOdemeIptal.BackgroundImageLayout = ImageLayout.Stretch;
            btnOdemeIptal.FlatAppearance.BorderColor = Color.LightBlue;
            btnOdemeIptal.Font = new Font("Calibri", 12F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(162)));
            btnOdemeIptal.Location = new Point(429, 12);
            btnOdemeIptal.Name = "btnOdemeIptal";
            btnOdemeIptal.Size = new Size(136, 92);
            btnOdemeIptal.TabIndex = 2;
            btnOdemeIptal.Text = "Ödeme İptal";
            btnOdemeIptal.TextAlign = ContentAlignment.BottomCenter;
            btnOdemeIptal.UseVisualStyleBackColor = true;
            #endregion
            #region btnYeniMusteri
            btnYenimusteri.FlatAppearance.BorderColor = Color.LightBlue;
            btnYenimusteri.FlatStyle = FlatStyle.Flat;
            btnYenimusteri.Location = new Point(429, 41);
            btnYenimusteri.Name = "btnYeniMusteri";
            btnYenimusteri.Size = new Size(136, 23);
            btnYenimusteri.TabIndex = 2;
            btnYenimusteri.Text = "Yeni Müşteri";
            btnYenimusteri.UseVisualStyleBackColor = true;
            #endregion
            #region pictureBox1
            pictureBox1.Dock = DockStyle.Fill;
            pictureBox1.Image = Resources.sybenoWform;
            pictureBox1.Location = new Point(0, 0);
            pictureBox1.Name = "pictureBox5";
            pictureBox1.Size = new Size(577, 480);
            pictureBox1.TabIndex = 6;
            pictureBox1.TabStop = false;
            #endregion
            // Controls added earlier sit in front, so the picture docked to fill the form is added
            // last and stays behind the list and buttons.
            Controls.Add(lboxOdemeUygulamasi);
            Controls.Add(btnOdemeUygulamasi);
            Controls.Add(btnYenimusteri);
            Controls.Add(btnOdemeIptal);
            Controls.Add(pictureBox1);
            ((System.ComponentModel.ISupportInitialize)(pictureBox1)).EndInit();

            lboxOdemeUygulamasi.Paint += (o, e) =>
            {
                e.Graphics.DrawRectangle(Pens.LightBlue, 0, 0, ClientSize.Width - 1, ClientSize.Height - 1);
            };
            pictureBox1.EnabledChanged += new EventHandler(this.PictureBox1_EnabledChanged);
            pictureBox1.Paint += new PaintEventHandler(this.PictureBox1_Paint);
            Deactivate += WaitingForm_Deactivate;
            btnOdemeIptal.Click += btnOdemeIptal_Click;
            btnYenimusteri.Visible = false;
            StartPosition = FormStartPosition.CenterParent;

            // Every new form runs this, so each time the checker rebuilds the form IsBankSelected
            // becomes true, and a waiting IsBankSelectedMethod loop ends; a later set of
            // stPaymentApplicationInfo shows the list again.
            if (IsAutoBankSelected)
            {
                lboxOdemeUygulamasi.Visible = false;
                btnOdemeUygulamasi.Visible = false;
                btnOdemeIptal.Enabled = true;
                IsBankSelected = true;
            }

            TopMost = true;
        }

        public static void Start()
        {
            // Set even when a checker is already running, so Start after StopX but before the next
            // poll keeps the existing checker going.
            IsRunning = true;
            // One checker at a time: forms built on several threads at once crash Mono's drawing
            // library. The running checker shows the form again once it has closed it.
            if (taskVisibilityChecker != null && !taskVisibilityChecker.IsCompleted) return;
            taskVisibilityChecker = new Task(visibilityChecker);
            taskVisibilityChecker.Start();
        }

        public static void StopX()
        {
            // The checker sees this within half a second, leaves its loop and closes the form.
            if (IsRunning) IsRunning = false;
        }

        static WaitingForm createHandle()
        {
            // The initializer runs after the constructor, so CenterScreen replaces the
            // CenterParent the constructor set.
            staticForm = new WaitingForm
            {
                StartPosition = FormStartPosition.CenterScreen,
                ShowInTaskbar = false,
                ShowIcon = false,
                TopMost = true,
                Enabled = true
            };
            return staticForm;
        }
        /// <summary>
        /// Closes the shown form on the thread running its message loop, which ends that loop, and
        /// puts a new form in staticForm there. (Under Mono an aborted thread leaves its window on
        /// screen, and forms made on other threads while one draws crash its drawing library.)
        /// While IsVisible is false this runs on every poll.
        /// </summary>
        static void DestroyForm()
        {
            // A form that was never shown has no handle and is left as it is; Invoke blocks the
            // checker until the form's thread has run the close.
            if (staticForm != null && staticForm.IsHandleCreated)
            {
                staticForm.Invoke(new Action(() => { staticForm.Close(); createHandle(); }));
            }
        }
        /// <summary>
        /// The message loop is started again only after DestroyForm has closed the shown form.
        /// </summary>
        static void visibilityChecker()
        {
            createHandle();

            bool formVisibleTaskInitialized = false;
            // Trace: IsVisible true starts the loop task once; IsVisible false with a shown form
            // clears the flag and DestroyForm ends that loop; IsVisible true again starts a new
            // loop with the replacement form. If the form has no handle yet, the flag stays set
            // and no second loop starts.
            while (IsRunning)
            {
                if (IsVisible)
                {
                    try
                    {
                        if (!formVisibleTaskInitialized)
                        {
                            // A thread of its own, not a pool thread: with no free pool thread the
                            // loop could start only after this checker had ended, and then nothing
                            // closed that form.
                            formVisibleTask = new Task(() =>
                            {
                                // The thread that owns the form.
                                threadForm = Thread.CurrentThread;
                                Application.Run(staticForm);
                            }, TaskCreationOptions.LongRunning);
                            formVisibleTask.Start();
                            formVisibleTaskInitialized = true;
                        }
                    }
                    catch { }
                }
                else
                {
                    // Only a shown form has its loop ended by DestroyForm, so only then may a new
                    // loop be started later.
                    if (staticForm != null && staticForm.IsHandleCreated) formVisibleTaskInitialized = false;
                    DestroyForm();
                }
                Thread.Sleep(TimeSpan.FromSeconds(0.5));
            }
            // Closes whatever form is shown once polling has stopped.
            DestroyForm();
        }
        /// <summary>
        /// Rewrites BodyText every 250 ms, so any other text written meanwhile is replaced until
        /// the choice is made; the text saved at entry is put back afterwards.
        /// </summary>
        static void IsBankSelectedMethod()
        {
            string previousText = BodyText;
            while (!IsBankSelected)
            {
                BodyText = "Banka Seçimi bekleniyor...";
                Thread.Sleep(TimeSpan.FromMilliseconds(250));
            }
            BodyText = previousText;
        }
        /// <summary>
        /// Centres the text horizontally; with the 480 height its baseline area sits at 480 / 3 *
        /// 2.83 = 452.8 minus the text height and 5.
        /// </summary>
        void PictureBox1_Paint(object sender, PaintEventArgs e)
        {
            Font tFont = new Font("Calibri", 12, FontStyle.Bold, GraphicsUnit.Point);
            SizeF textSizeF = e.Graphics.MeasureString(BodyText, tFont);
            float FormWidth = Convert.ToSingle(this.Size.Width) / 2 - Convert.ToSingle(textSizeF.Width) / 2;
            float FormHeight = Convert.ToSingle(this.Size.Height) / 3 * 2.83F - (Convert.ToSingle(textSizeF.Height) + 5);
            e.Graphics.DrawString(BodyText, tFont, System.Drawing.Brushes.Black, new PointF(FormWidth, FormHeight));
            // Runs on every paint; only a change of value raises EnabledChanged and so resets the
            // animation.
            pictureBox1.Enabled = !IsMessage;
        }
        /// <summary>
        /// Selects frame 0 of the image's first frame dimension, then reassigns the image so the
        /// PictureBox takes up the changed frame.
        /// </summary>
        void ResetGif()
        {
            pictureBox1.Image.SelectActiveFrame(new System.Drawing.Imaging.FrameDimension(pictureBox1.Image.FrameDimensionsList[0]), 0);
            pictureBox1.Image = pictureBox1.Image;
        }
        private void WaitingForm_Deactivate(object sender, EventArgs e)
        {
        }
        void PictureBox1_EnabledChanged(object sender, EventArgs e) => ResetGif();

        private void btnOdemeIptal_Click(object sender, EventArgs e)
        {
            // Only a Yes answer acts; the button is then disabled so the cancel cannot be
            // repeated.
            if (SybenoGenel.MesajGoster("Ödeme işlemi iptal edilecek onaylıyor musunuz ?", "Uyarı", MessageBoxButtons.YesNo, MessageBoxIcon.None) == DialogResult.Yes)
            {
                btnOdemeIptal.Enabled = false;
                IsOdemeIptal = true;
                // In every other case only IsOdemeIptal records the cancel, and other code must
                // act on it.
                if (IsYemekCeki && entegreSinif != null)
                {
                    entegreSinif.FisIptal();
			isCanceled = true;
			IsBankSelected = true;
			// The checker closes the form on its next poll.
			IsVisible = false;
                }
            }
        }
        private void btnOdemeUygulamasi_Click(object sender, EventArgs e)
        {
            // A click with no item selected is ignored, leaving the wait in place.
            if (lboxOdemeUygulamasi.SelectedIndex == -1) return;
            lboxOdemeUygulamasi.Visible = false;
            btnOdemeUygulamasi.Visible = false;
            // Valid because listeHazirla added the items in the same order as this array.
            pstPaypmentApplicationInfoSelected = stPaymentApplicationInfo[lboxOdemeUygulamasi.SelectedIndex];
            IsBankSelected = true;
        }
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }
        /// <summary>
        /// Minimum and maximum size equal the client size, so the form stays 577 by 480 and the
        /// constructor's layout arithmetic holds.
        /// </summary>
        private void InitializeComponent()
        {
            this.SuspendLayout();
            // 
            // WaitingForm
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.BackColor = System.Drawing.Color.White;
            this.ClientSize = new System.Drawing.Size(577, 480);
            this.ControlBox = false;
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None;
            this.MaximizeBox = false;
            this.MaximumSize = new System.Drawing.Size(577, 480);
            this.MinimizeBox = false;
            this.MinimumSize = new System.Drawing.Size(577, 480);
            this.Name = "WaitingForm";
            this.ShowIcon = false;
            this.ShowInTaskbar = false;
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "WaitingForm";
            this.TopMost = true;
            this.ResumeLayout(false);

        }
    }
}

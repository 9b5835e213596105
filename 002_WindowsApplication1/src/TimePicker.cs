/*
 * Draws a square clock-style time selector and lets the user pick an hour and a minute by
 * clicking. A ring of 60 minute cells runs along the border, an inner ring of 12 hour cells sits
 * inside it, and two morning/afternoon boxes fill the centre. CalcRects works out every cell
 * rectangle from the control height, and it runs on construction, on resize and when
 * MinutenTeilung changes. OnPaint and both mouse handlers only read those arrays. A click updates
 * Std, Min and AmPm, repaints and raises TimeChanged, while a mouse move only tracks the hovered
 * area and shows the hovered minute's number. The V button hides the whole control.
 */
using System;
using System.Drawing;
using System.Windows.Forms;

namespace WindowsApplication1
{
    [ToolboxBitmap("D:\\ProgrammEntwicklung\\CyriRo\\CyriRo\\TimePicker.bmp")]
    public partial class TimePicker : UserControl
    {
        /// <summary>
        /// These are the hover areas, and they are used only to decide when a mouse move repaints.
        /// </summary>
        enum Bereich {AmPm, Stunden, Minuten, Control};
        /// <summary>
        /// Its values index rectsAm, with vormittag at 0 and nachmittag at 1.
        /// </summary>
        enum Tageszeit{vormittag,nachmittag};
        /// <summary>
        /// This is the margin between the rings, and CalcRects recalculates it as Height / 50.
        /// </summary>
        private int Rand = 2;
        private int mTeilung = 1;
        /// <summary>
        /// Holds the number of the hovered minute cell for paintTexts to draw, and is empty while
        /// the mouse is outside the minute ring.
        /// </summary>
        private string MinutenText = "";
        /// <summary>
        /// The top-left corner of the hovered minute cell, where MinutenText is drawn.
        /// </summary>
        private Point CursorPoint = new Point(0, 0);
        private Size Stunde, AM, MinuteHor, MinuteVert;
        /// <summary>
        /// The side of one hour cell and the thickness of the minute ring; all of the layout is
        /// built in multiples of it.
        /// </summary>
        private int BasicUnit;
        // Rectangles
        private Rectangle[] rectsAm = new Rectangle[2];
        /// <summary>
        /// Indexed by hour 0 to 11; in the afternoon, index i stands for hour i + 12.
        /// </summary>
        private Rectangle[] rectsStunden = new Rectangle[12];
        private Rectangle[] rectsMinuten = new Rectangle[60];
        //
        private Tageszeit AmPm;
        /// <summary>
        /// Holds the hour from 0 to 23. OnPaint uses Std - 12 as an index in the afternoon, so Std
        /// and AmPm must agree.
        /// </summary>
        private int Std;
        private int Min;
        /// <summary>
        /// Remembers the last hovered minute, so that moving inside one cell does not repaint.
        /// </summary>
        private int oldMinute;
        Bereich ContrBereich, OldContrBereich;
        private Font fontNumbers;

        /// <summary>
        /// Raised after every click on the control, but not when Time is set in code.
        /// </summary>
        public event EventHandler TimeChanged;

        public TimePicker()
        {
            InitializeComponent();
            CalcRects();
        }

        public int MinutenTeilung
        {
            get { return mTeilung; }
            set
            {
                // Each side holds 60 / MinutenTeilung / 4 minute cells, so 1 to 15 give at least one.
                if (value < 1 || value > 15)
                {
                    throw new ArgumentOutOfRangeException("value");
                }
                mTeilung = value;
                // A larger value gives fewer and longer cells per side: with 102 free pixels, 1
                // gives 15 cells of 6 pixels and 5 gives 3 cells of 34.
                CalcRects();
                this.Invalidate();
            }
        }

        public DateTime Time
        {
            get
            {
                // Only the hour and minute carry meaning; the date is fixed and the seconds are
                // zero.
                return new DateTime(2000, 1, 1, Std, Min, 0);
            }
            set
            {
                // The seconds and the date of the given value are dropped.
                Min = value.Minute;
                Std = value.Hour;
                if (Std > 11)
                {
                    AmPm = Tageszeit.nachmittag;
                }
                else
                {
                    AmPm = Tageszeit.vormittag;
                }
                // Refresh repaints at once, and no TimeChanged is raised here.
                this.Refresh();
            }
        }

        protected override void OnResize(EventArgs e)
        {
            // The layout must follow the new height before the next paint.
            CalcRects();
            base.OnResize(e);
        }
        protected override void OnPaint(PaintEventArgs e)
        {
            // The fills come first and the outlines and texts after, so frames and labels stay on
            // top of the highlights.
            Pen p = Pens.Black;
            if (AmPm == Tageszeit.vormittag)
            {
                e.Graphics.FillRectangle(SystemBrushes.ControlDark, rectsAm[(int)Tageszeit.vormittag]);
                e.Graphics.FillRectangle(SystemBrushes.ControlDark, rectsStunden[Std]);
            }
            if (AmPm == Tageszeit.nachmittag)
            {
                e.Graphics.FillRectangle(SystemBrushes.ControlDark, rectsAm[(int)Tageszeit.nachmittag]);
                e.Graphics.FillRectangle(SystemBrushes.ControlDark, rectsStunden[Std - 12]);
            }
            // Every fifth minute is shaded light gray as a tick mark, and the selected minute is
            // then filled dark over it, even when it is one of these.
            for (int i = 0; i < 60; i = i + 5)
            {
                e.Graphics.FillRectangle(Brushes.LightGray, rectsMinuten[i]);
            }
            e.Graphics.FillRectangle(SystemBrushes.ControlDark, rectsMinuten[Min]);
            e.Graphics.DrawRectangles(p, rectsAm);
            e.Graphics.DrawRectangles(p, rectsStunden);
            e.Graphics.DrawRectangles(p, rectsMinuten);
            paintTexts(e.Graphics);
            base.OnPaint(e);
        }
        private void paintTexts(Graphics Graph)
        {
            Brush b = SystemBrushes.WindowText;
            // AmPm
            Graph.DrawString("vormittags", fontNumbers, b, rectsAm[(int)Tageszeit.vormittag].Location);
            Graph.DrawString("nachmittags", fontNumbers, b, rectsAm[(int)Tageszeit.nachmittag].Location);
            // Stunden
            for (int i = 0; i < 12; i++)
            {
                string StundenText;
                if (AmPm == Tageszeit.vormittag)
                {
                    StundenText = Convert.ToString(i);
                }
                else
                {
                    StundenText = Convert.ToString(i + 12);
                }
                Graph.DrawString(StundenText, fontNumbers, b, rectsStunden[i].Location);
            }
            // Minuten
            if (MinutenText != "")
            {
                // The hover label sits on a BackColor square of BasicUnit / 1.8 pixels, for
                // example 10 for a BasicUnit of 18, so it stays readable over a shaded cell.
                using (SolidBrush Hintergrund = new SolidBrush(this.BackColor))
                {
                    Graph.FillRectangle(Hintergrund, CursorPoint.X + 1, CursorPoint.Y + 1, Convert.ToInt16(BasicUnit / 1.8), Convert.ToInt16(BasicUnit / 1.8));
                }
            }
            Graph.DrawString(MinutenText, fontNumbers, b, CursorPoint);
        }
        private void CalcRects()
        {
            // Seven units plus six margins fill the height: with Height 150 and Rand 3, (150 - 18)
            // / 7 = 18.
            BasicUnit = (this.Height - 6 * Rand) / 7;
            Rand = this.Height / 50;
            buVisible.Width = BasicUnit;
            buVisible.Height = BasicUnit;
            // The button sits as a BasicUnit square in the bottom-right corner of the minute ring.
            Point p = new Point(5 * Rand + 6 * BasicUnit, 5 * Rand + 6 * BasicUnit);
            buVisible.Location = p;
            if (fontNumbers != null)
            {
                // Each layout pass creates a new font, so the previous one is disposed first.
                fontNumbers.Dispose();
            }
            // At least 1 point, so that a very low control still gets a font.
            fontNumbers = new Font("Arial", Math.Max(1, BasicUnit / 3));
            //AM
            AM = new Size(BasicUnit * 3, BasicUnit * 3 / 2);
            // The two boxes are stacked in the centre, each 3 units wide and 1.5 units high.
            p = new Point(3 * Rand + 2 * BasicUnit, 3 * Rand + 2 * BasicUnit);
            rectsAm[(int)Tageszeit.vormittag] = new Rectangle(p, AM);
            p = new Point(3 * Rand + 2 * BasicUnit, 3 * Rand + 2 * BasicUnit + BasicUnit * 3 / 2);
            rectsAm[(int)Tageszeit.nachmittag] = new Rectangle(p, AM);
            //Stunden
            Stunde = new Size(BasicUnit, BasicUnit);
            // The hour cells form a clockwise square ring with 0 at top centre: 11, 0 and 1 along
            // the top, 2 to 4 down the right, 5 to 7 from right to left along the bottom, and 8 to
            // 10 up the left.
            p = new Point(3 * Rand + 2 * BasicUnit, 2 * Rand + BasicUnit);
            rectsStunden[11] = new Rectangle(p, Stunde);
            for (int i = 0; i <= 1; i++)
            {
                p = new Point(3 * Rand + 3 * BasicUnit + BasicUnit * i, 2 * Rand + BasicUnit);
                rectsStunden[i] = new Rectangle(p, Stunde);
            }
            for (int i = 5; i <= 7; i++)
            {
                p = new Point(3 * Rand + 2 * BasicUnit + BasicUnit * (7 - i), 4 * Rand + 5 * BasicUnit);
                rectsStunden[i] = new Rectangle(p, Stunde);
            }
            for (int i = 8; i <= 10; i++)
            {
                p = new Point(2 * Rand + BasicUnit, 3 * Rand + 2 * BasicUnit + BasicUnit * (10 - i));
                rectsStunden[i] = new Rectangle(p, Stunde);
            }
            for (int i = 2; i <= 4; i++)
            {
                p = new Point(4 * Rand + 5 * BasicUnit, 3 * Rand + 2 * BasicUnit + BasicUnit * (i - 2));
                rectsStunden[i] = new Rectangle(p, Stunde);
            }
            //Minuten
            int MLänge = (this.Height - 4 * Rand - 2 * BasicUnit) / (60 / mTeilung / 4);
            MinuteHor = new Size(MLänge, BasicUnit);
            MinuteVert = new Size(BasicUnit, MLänge);
            // The minutes run clockwise with 0 at top centre: 53 to 59 and then 0 to 7 along the
            // top, 8 to 22 down the right, 23 to 37 from right to left along the bottom, and 38 to
            // 52 up the left.
            for (int i = 53; i <= 59; i++)
            {
                p = new Point(2 * Rand + BasicUnit + MLänge * (i - 53), Rand);
                rectsMinuten[i] = new Rectangle(p, MinuteHor);
            }
            for (int i = 0; i <= 7; i++)
            {
                p = new Point(2 * Rand + BasicUnit + (7 * MLänge + MLänge * i), Rand);
                rectsMinuten[i] = new Rectangle(p, MinuteHor);
            }
            for (int i = 23; i <= 37; i++)
            {
                p = new Point(2 * Rand + BasicUnit + MLänge * (37 - i), 5 * Rand + 6 * BasicUnit);
                rectsMinuten[i] = new Rectangle(p, MinuteHor);
            }
            for (int i = 38; i <= 52; i++)
            {
                p = new Point(Rand, 2 * Rand + BasicUnit + MLänge * (52 - i));
                rectsMinuten[i] = new Rectangle(p, MinuteVert);
            }
            for (int i = 8; i <= 22; i++)
            {
                p = new Point(5 * Rand + 6 * BasicUnit, 2 * Rand + BasicUnit + MLänge * (i - 8));
                rectsMinuten[i] = new Rectangle(p, MinuteVert);
            }
        }

        private void TimePicker_Click(object sender, EventArgs e)
        {
            // The handler relies on the event args being MouseEventArgs; any other type throws
            // InvalidCastException.
            MouseEventArgs mouse = (MouseEventArgs)e;
            //am
            if (mouse.X < rectsAm[(int)Tageszeit.vormittag].Right && mouse.X > rectsAm[(int)Tageszeit.vormittag].Left && mouse.Y < rectsAm[(int)Tageszeit.vormittag].Bottom && mouse.Y > rectsAm[(int)Tageszeit.vormittag].Top && AmPm == Tageszeit.nachmittag)
            {
                // Switching halves keeps the hour position, so Std 15 becomes 3.
                AmPm = Tageszeit.vormittag;
                Std -= 12;
            }
            if (mouse.X < rectsAm[(int)Tageszeit.nachmittag].Right && mouse.X > rectsAm[(int)Tageszeit.nachmittag].Left && mouse.Y < rectsAm[(int)Tageszeit.nachmittag].Bottom && mouse.Y > rectsAm[(int)Tageszeit.nachmittag].Top && AmPm == Tageszeit.vormittag)
            {
                AmPm = Tageszeit.nachmittag;
                // Here the reverse applies, and Std 3 becomes 15.
                Std += 12;
            }
            //Stunden
            for (int i = 0; i < 12; i++)
            {
                // The comparisons are strict, so a point on a cell's frame line selects nothing.
                if (mouse.X < rectsStunden[i].Right && mouse.X > rectsStunden[i].Left && mouse.Y < rectsStunden[i].Bottom && mouse.Y > rectsStunden[i].Top)
                {
                    if (AmPm == Tageszeit.vormittag)
                    {
                        Std = i;
                    }
                    else
                    {
                        Std = i + 12;
                    }
                }
            }
            //Minuten
            for (int i = 0; i < 60; i++)
            {
                if (mouse.X < rectsMinuten[i].Right && mouse.X > rectsMinuten[i].Left && mouse.Y < rectsMinuten[i].Bottom && mouse.Y > rectsMinuten[i].Top)
                {
                    Min = i;
                }
            }
            this.Refresh();
            // TimeChanged is raised on every click, even one that hit no cell.
            ZeitGeaendert();
        }
        private void ZeitGeaendert()
        {
            OnTimeChanged(new EventArgs());
        }

        /// <summary>
        /// Derived controls can override this method to react around the event.
        /// </summary>
        protected virtual void OnTimeChanged(EventArgs e)
        {
            if (TimeChanged != null)
            {
                TimeChanged(this, e);
            }
        }

        private void TimePicker_MouseMove(object sender, MouseEventArgs e)
        {
            // This compares the areas found by the two previous moves, so a change of area
            // repaints on the move after it.
            if (ContrBereich != OldContrBereich)
            {
                this.Refresh();
            }
            OldContrBereich = ContrBereich;
            ContrBereich = Bereich.Control;
            //AmPm
            if (e.X < rectsAm[(int)Tageszeit.vormittag].Right && e.X > rectsAm[(int)Tageszeit.vormittag].Left && e.Y < rectsAm[(int)Tageszeit.vormittag].Bottom && e.Y > rectsAm[(int)Tageszeit.vormittag].Top)
            {
                ContrBereich = Bereich.AmPm;
            }
            if (e.X < rectsAm[(int)Tageszeit.nachmittag].Right && e.X > rectsAm[(int)Tageszeit.nachmittag].Left && e.Y < rectsAm[(int)Tageszeit.nachmittag].Bottom && e.Y > rectsAm[(int)Tageszeit.nachmittag].Top)
            {
                ContrBereich = Bereich.AmPm;
            }
            // Stunden
            for (int i = 0; i < 12; i++)
            {
                if (e.X < rectsStunden[i].Right && e.X > rectsStunden[i].Left && e.Y < rectsStunden[i].Bottom && e.Y > rectsStunden[i].Top)
                {
                    ContrBereich = Bereich.Stunden;
                }
            }
            // Minuten
            MinutenText = "";
            // MinutenText was cleared above, so it stays empty unless a minute cell is hit.
            for (int i = 0; i < 60; i++)
            {
                if (e.X < rectsMinuten[i].Right && e.X > rectsMinuten[i].Left && e.Y < rectsMinuten[i].Bottom && e.Y > rectsMinuten[i].Top)
                {
                    MinutenText = Convert.ToString(i);
                    CursorPoint = rectsMinuten[i].Location;
                    // Repaints only when the hovered minute differs from the last one.
                    if (i != oldMinute)
                    {
                        this.Refresh();
                    }
                    oldMinute = i;
                    ContrBereich = Bereich.Minuten;
                }
            }
        }

        private void buVisible_Click(object sender, EventArgs e)
        {
            // Hides the whole control, not only the button.
            this.Visible = false;
        }
    }
}

/*
 * Implements a small touch-style widget layer that paints onto a Graphics object. Control holds
 * bounds and colour and declares no-op input and paint hooks that a host forwards events to.
 * ScrollControl turns vertical drags into changes of ScrollTop. On release it turns the last drag
 * step into a velocity, which DoAutomaticMotion decays frame by frame and, once slow, uses to ease
 * the content back inside the bounds. Subclasses call DoAutomaticMotion from Paint, which advances
 * the motion and clears the lock that lets MouseMove apply the next drag. ScrollList draws only
 * its visible rows at ScrollTop offsets and maps taps and arrow keys to SelectedLine, raising
 * Selected.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using System.Drawing;

namespace TouchUI
{
    /// <summary>
    /// Base for the widgets here; every virtual handler does nothing, so a subclass overrides only
    /// the events it uses.
    /// </summary>
    public class Control
    {
        private Rectangle rectangle;

        public Rectangle Rectangle
        {
            get { return rectangle; }
            set { rectangle = value; }
        }

        private int screenFactor;

        public int ScreenFactor
        {
            get { return screenFactor; }
            set { screenFactor = value; }
        } 


        private Color backColor;

        public Color BackColor
        {
            get { return backColor; }
            set { backColor = value; }
        }

        public Control()
        {
            this.BackColor = SystemColors.Window;        
        }

        public virtual void Paint(Graphics g)
        {
        }

        public virtual void MouseDown(Point p)
        {
        }

        public virtual void MouseMove(Point p)
        {

        }

        public virtual void MouseUp(Point p)
        {

        }

        public virtual void Resize(Rectangle r)
        {

        }

        public virtual void KeyDown(KeyEventArgs e)
        { 
        }

        public virtual void KeyUp(KeyEventArgs e)
        { 
        }
    }

    public class ScrollControl : Control
    {
        /// <summary>
        /// Where the press started; MouseUp compares against it to tell a tap and a horizontal
        /// swipe.
        /// </summary>
        private Point mouseDownPoint = Point.Empty;
        private Point previousPoint = Point.Empty;
        private Boolean mouseIsDown = false;

        /// <summary>
        /// Content offset in pixels: 0 puts the content top at the control top, negative means
        /// scrolled down, positive means pulled past the top.
        /// </summary>
        private int scrollTop;

        public int ScrollTop
        {
            get { return scrollTop; }
            set { scrollTop = value; }
        }

        /// <summary>
        /// Total content height; DoAutomaticMotion uses it to detect a gap below the content bottom
        /// and to choose how to snap back.
        /// </summary>
        private int scrollHeight;

        public int ScrollHeight
        {
            get { return scrollHeight; }
            set { scrollHeight = value; }
        }

        private int draggedDistance = 0;
        /// <summary>
        /// Set by an applied drag step and cleared by DoAutomaticMotion, so at most one drag step
        /// is applied per painted frame; skipped moves leave previousPoint alone, so the next
        /// applied step covers their whole distance.
        /// </summary>
        private Boolean renderLockFlag = false;

        private readonly float snapBackFactor = 0.4f;
        
        private float velocity = 0;
        /// <summary>
        /// Release velocity is 50 times the last drag step, clamped to plus or minus 500; a last
        /// step of 4 px gives 200, one of 15 px gives 500.
        /// </summary>
        private readonly float dragDistanceFactor = 50.0f;
        private readonly float maxVelocity = 500.0f;
        private readonly float deaccelerationFactor = 0.9f;
        private readonly float borderDeaccelerationFactor = 0.5f;
        /// <summary>
        /// Each frame scrolls by 0.08 times the current velocity.
        /// </summary>
        private readonly float elapsedTime = 0.08f;

        private Boolean pointSelected;

        public Boolean PointSelected
        {
            get { return pointSelected; }
            set { pointSelected = value; }
        }

        /// <summary>
        /// Signed horizontal distance of the last release, or 0 when it is 50 px or less.
        /// </summary>
        private int horizontalGesture;

        public int HorizontalGesture
        {
            get { return horizontalGesture; }
            set { horizontalGesture = value; }
        }

        public ScrollControl()
        {
            this.ScrollTop = 0;
            this.ScrollHeight = 0;
            this.PointSelected = false;
        }

        public override void MouseDown(Point p)
        {
            mouseIsDown = true;
            mouseDownPoint = p;
            previousPoint = mouseDownPoint;
        }

        public override void MouseMove(Point p)
        {
            if (!mouseIsDown)
                return;

            if (!renderLockFlag)
            {
                renderLockFlag = true;

                int dif = p.Y - previousPoint.Y;
                draggedDistance = dif;
                this.scroll(dif);

                previousPoint = p;
            }
        }

        public override void MouseUp(Point p)
        {
            if (!mouseIsDown)
                return;

            // Only a drag step since the last DoAutomaticMotion sets a new velocity; otherwise
            // velocity keeps its old value. mouseIsDown is still true here, so this
            // DoAutomaticMotion call only clears the lock.
            if (renderLockFlag)
            {
                velocity = Math.Min(Math.Max(dragDistanceFactor * draggedDistance, -maxVelocity), maxVelocity);
                draggedDistance = 0;
                DoAutomaticMotion();
            }

            // A release within 5 px vertically of the press counts as a tap, whatever the
            // horizontal movement.
            PointSelected = Math.Abs(p.Y - mouseDownPoint.Y) < 5;

            // Positive when the finger moved left: a press at X 200 released at 120 gives 80.
            if (Math.Abs(mouseDownPoint.X - p.X) > 50)
                HorizontalGesture = mouseDownPoint.X - p.X;
            else
                HorizontalGesture = 0;

            mouseIsDown = false;
        }

        /// <summary>
        /// Advances one frame of fling and snap-back; while the pointer is down it only clears the
        /// lock.
        /// </summary>
        public virtual void DoAutomaticMotion()
        {
            renderLockFlag = false;
          
            if (!mouseIsDown)
            {
                velocity *= deaccelerationFactor;

                // Past either edge the velocity is also halved after the 0.9 decay, so an
                // overscroll stops quickly.
                if (ScrollTop > 0 || ScrollTop + ScrollHeight < this.Rectangle.Height)
                    velocity *= borderDeaccelerationFactor;

                // A velocity of 500 decays to 450 and gives a 36 px step.
                float distance = elapsedTime * velocity;

                if (Math.Abs(distance) >= 1)
                    scroll((int)distance);
                else
                {
                    // Once a step is under one pixel, the content is eased back by 40% of its
                    // overshoot per frame, at least 1 px, so it reaches the edge in a finite
                    // number of frames.
                    if (ScrollTop != 0)
                    {    
                        // ScrollTop 10 scrolls by -4 to 6, and ScrollTop 1 scrolls by -1 to 0.
                        if (ScrollTop > 0)
                            scroll(-Math.Max(1, (int)(snapBackFactor * ScrollTop)));
                        else
                        {
                            // For content taller than the control, only a gap below the content
                            // bottom is closed. Shorter content is moved back toward ScrollTop 0,
                            // so ScrollTop -10 scrolls by 4.
                            if (ScrollHeight > this.Rectangle.Height)
                            {
                                int from_bottom = ScrollTop + ScrollHeight + this.Rectangle.Top;

                                if (from_bottom < this.Rectangle.Height)
                                    scroll(Math.Max(1, (int)(snapBackFactor * (this.Rectangle.Height - from_bottom))));
                            }
                            else
                                scroll(Math.Max(1, -(int)(snapBackFactor * ScrollTop)));
                        }
                    }					
                }
            }
        }

        /// <summary>
        /// The motion code changes ScrollTop only through this method, and nothing clamps it, so
        /// the offset can pass either edge until snap-back.
        /// </summary>
        private void scroll(int offset)
        {
            if (offset == 0)
                return;

            ScrollTop += offset;
        }
    }

    public class ScrollList : ScrollControl
    {
        public event EventHandler Selected;

        protected virtual void OnSelected(EventArgs e)
        {
            if (Selected != null)
                Selected(this, e);
        }

        private List<ScrollListItem> listItems;

        public List<ScrollListItem> ListItems
        {
            get { return listItems; }
            set { listItems = value; }
        }
        private int listItemHeight;

        public int ListItemHeight
        {
            get { return listItemHeight; }
            set { listItemHeight = value; }
        }
        private Brush highBrush;

        public Brush HighBrush
        {
            get { return highBrush; }
            set { highBrush = value; }
        }
        private Brush grayBrush;

        public Brush GrayBrush
        {
            get { return grayBrush; }
            set { grayBrush = value; }
        }
        /// <summary>
        /// Index into ListItems, with -1 meaning no selection.
        /// </summary>
        private int selectedLine;

        public int SelectedLine
        {
            get { return selectedLine; }
            set { selectedLine = value; }
        }

        public ScrollList()
        {
            this.ListItems = new List<ScrollListItem>();
            this.SelectedLine = -1;
        }

        public override void Paint(Graphics g)
        {
            // Each paint first advances the motion, which also lets the next MouseMove apply a
            // drag step.
            DoAutomaticMotion();

            // Integer division truncates. With ScrollTop -95, row height 20 and control height
            // 100, start is 4 and end is 4+5+2=11, capped at the count; row 4 begins 15 px above
            // the top. ListItemHeight must be nonzero before painting.
            int start = Math.Max(-(ScrollTop / ListItemHeight), 0);
            int end = Math.Min(start + (this.Rectangle.Height / ListItemHeight + 2), ListItems.Count);

            for (int i = start; i < end; i++)
            {
                // Item Selected flags are refreshed from SelectedLine only for the rows painted
                // here.
                if (i == SelectedLine)
                {
                    this.ListItems[i].Selected = true;
                    g.FillRectangle(
                        this.HighBrush,
                        new Rectangle
                        (
                            0,
                            Rectangle.Top + (ListItemHeight * i) + ScrollTop,
                            Rectangle.Width,
                            ListItemHeight
                        )
                    );

                }
                else
                {
                    this.ListItems[i].Selected = false;

                    // Odd rows get the gray stripe; even rows keep the background.
                    if (i % 2 == 1)
                        g.FillRectangle(
                            this.GrayBrush,
                            new Rectangle
                            (
                                0,
                                Rectangle.Top + (ListItemHeight * i) + ScrollTop,
                                Rectangle.Width,
                                ListItemHeight
                            )
                        );

                }
                                                    
                // The item's Rectangle is reassigned on each paint, so it holds the last painted
                // position.
                ListItems[i].Rectangle = new Rectangle(0, Rectangle.Top + (ListItemHeight * i) + ScrollTop, Rectangle.Width,  ListItemHeight); 
                ListItems[i].Paint(g);
            }
        }

        public override void MouseUp(Point p)
        {
            // Calling the base first makes PointSelected reflect this release.
            base.MouseUp(p);

            if (this.PointSelected)
            {
                // Converts screen Y to content Y: p.Y 130 with ScrollTop -50 gives 180, which is
                // row 9 at height 20. Content Y of 0 or less, or past the last row, selects
                // nothing.
                int lp = p.Y - this.ScrollTop;

                if (lp > 0 && lp < ListItemHeight * this.ListItems.Count)
                {
                    int line = lp / this.ListItemHeight;

                    this.SelectedLine = line;
                    this.OnSelected(EventArgs.Empty);
                }
            }
        }

        public override void KeyUp(KeyEventArgs e)
        {
            base.KeyUp(e);

            bool flag = false;

            // With no selection (-1), Up does nothing and Down selects row 0.
            if (e.KeyCode == Keys.Up)
            {
                if (this.SelectedLine > 0)
                {
                    this.SelectedLine--;
                    flag = true;
                }
            }

            if (e.KeyCode == Keys.Down)
            {
                if (this.SelectedLine < ListItems.Count - 1)
                {
                    this.SelectedLine++;
                    flag = true;
                }
            }

            // Keeps the new row visible. A row above the top is scrolled to the top, and a row
            // past Height minus Top is scrolled up by its overshoot. With height 100, top 0 and
            // rows of 20, row 5 at ScrollTop 0 ends at 120, so ScrollTop becomes -20.
            if (flag)
            {
                int i = this.ListItemHeight * this.SelectedLine + this.ScrollTop;

                if (i < 0)
                    this.ScrollTop -= i;

                int b = this.ListItemHeight * this.SelectedLine + this.ListItemHeight + this.ScrollTop;

                if (b > this.Rectangle.Height - this.Rectangle.Top)
                    this.ScrollTop = this.ScrollTop + (this.Rectangle.Height - this.Rectangle.Top - b);
            }

            if (e.KeyCode == Keys.Enter)
            {
                if (this.SelectedLine > -1)
                    this.OnSelected(EventArgs.Empty);     
            }

            // Marks every key as handled, not only the keys acted on.
            e.Handled = true;
        }
    }

    /// <summary>
    /// Paint is the inherited no-op; ScrollList sets Rectangle and Selected before each Paint call.
    /// </summary>
    public class ScrollListItem : Control
    {
        private Boolean selected;

        public Boolean Selected
        {
            get { return selected; }
            set { selected = value; }
        }
    }

    /// <summary>
    /// Holds a text and a flag, with no behaviour beyond Control.
    /// </summary>
    public class Dialog : Control
    {
        private string text;

        public string Text
        {
            get { return text; }
            set { text = value; }
        }
        private Boolean hasScrollControl;

        public Boolean HasScrollControl
        {
            get { return hasScrollControl; }
            set { hasScrollControl = value; }
        }
    }

    /// <summary>
    /// Draws nothing; Paint only advances the scroll motion.
    /// </summary>
    public class ScrollPanel : ScrollControl
    {
        public override void Paint(Graphics g)
        {
            DoAutomaticMotion();
        }
    }
}

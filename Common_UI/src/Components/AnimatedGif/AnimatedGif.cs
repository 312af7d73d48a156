/*
 * Plays an animated image frame by frame in a picture box driven by a Windows Forms timer. Setting
 * GifImage counts the frames and starts the timer, and setting null stops it. On each tick
 * GetNextFrame picks the next index, either wrapping to the first frame or, with ReverseAtEnd,
 * bouncing back and forth. The control then shows a clone of that frame and disposes the previous
 * clone.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Imaging;
using System.Windows.Forms;
using Common_UI.ApplicationImplementation.Base;
using Infragistics.Win.UltraWinEditors;
using Image = System.Drawing.Image;

namespace Common_UI.Components.AnimatedGif
{
    public class AnimatedGif : UIBasisControl
    {
        private Image gifImage;
        private FrameDimension dimension;
        private int frameCount;

        /// <summary>
        /// Starts at -1 so the first tick shows frame 0; step is +1 while playing forward and -1
        /// while playing backwards in reverse mode.
        /// </summary>
        private int currentFrame = -1;
        private int step = 1;
        private bool reverse;

        private UltraPictureBox ultraPictureBox1;
        private Timer timer1;
        private IContainer components;

        public AnimatedGif()
        {
            InitializeComponent();
        }

        public Image GifImage
        {
            get { return gifImage; }
            set
            {
                gifImage = value;
                if (value != null)
                {
                    // Frames are counted along the image's first frame dimension. Setting null
                    // stops the timer.
                    dimension = new FrameDimension(gifImage.FrameDimensionsList[0]);
                    frameCount = gifImage.GetFrameCount(dimension);
                    timer1.Enabled = true;
                }
                else
                {
                    timer1.Enabled = false;
                }
            }
        }

        public bool ReverseAtEnd
        {
            get { return reverse; }
            set { reverse = value; }
        }

        ///<summary>
        ///Gets the next frame of the animation.When the animation reaches its
        ///last frame it starts from begining     
        ///</summary>
        private Image GetNextFrame()
        {
            currentFrame += step;
            // Example with 3 frames and reverse on: 0, 1, 2, then index 3 flips step to -1 and
            // shows 2 again, then 1, 0, and -1 flips back and shows 0 again. Without reverse: 0,
            // 1, 2, 0.
            if (currentFrame >= frameCount || currentFrame < 0)
            {
                if (reverse)
                {
                    step *= -1;
                    currentFrame += step;
                }
                else
                {
                    currentFrame = 0;
                }
            }
            return GetFrame(currentFrame);
        }

        /// <summary>
        /// Gets the frame from the collection of images from 
        /// a specific time dimension. 
        /// </summary>
        private Image GetFrame(int index)
        {
            // SelectActiveFrame changes the shared image; the clone gives the picture box its own
            // copy of that frame, which the next tick can dispose without touching gifImage.
            gifImage.SelectActiveFrame(dimension, index);
            return (Image) gifImage.Clone();
        }

        private void InitializeComponent()
        {
            this.components = new Container();
            this.ultraPictureBox1 = new UltraPictureBox();
            this.timer1 = new Timer(this.components);
            this.SuspendLayout();
            // 
            // ultraPictureBox1
            // 
            this.ultraPictureBox1.BorderShadowColor = Color.Empty;
            this.ultraPictureBox1.Dock = DockStyle.Fill;
            this.ultraPictureBox1.Location = new Point(0, 0);
            this.ultraPictureBox1.Name = "ultraPictureBox1";
            this.ultraPictureBox1.Size = new Size(150, 150);
            this.ultraPictureBox1.TabIndex = 0;
            // 
            // timer1
            // 
            this.timer1.Tick += new EventHandler(this.timer1_Tick);
            // 
            // AnimatedGif
            // 
            this.Controls.Add(this.ultraPictureBox1);
            this.Name = "AnimatedGif";
            this.ResumeLayout(false);
        }
        
        private void timer1_Tick(object sender, EventArgs e)
        {
            Image previousFrame = ultraPictureBox1.Image as Image;
            ultraPictureBox1.Image = GetNextFrame();
            // The old clone is disposed only after the new frame has been assigned.
            if (previousFrame != null)
            {
                previousFrame.Dispose();
            }
            System.Windows.Forms.Application.DoEvents();
        }
    }
}

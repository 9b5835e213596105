namespace WindowsApplication1
{
    partial class TimePicker
    {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            this.buVisible = new System.Windows.Forms.Button();
            this.SuspendLayout();
            // 
            // buVisible
            // 
            this.buVisible.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.buVisible.Location = new System.Drawing.Point(128, 131);
            this.buVisible.Name = "buVisible";
            this.buVisible.Size = new System.Drawing.Size(20, 20);
            this.buVisible.TabIndex = 0;
            this.buVisible.Text = "V";
            this.buVisible.UseVisualStyleBackColor = true;
            this.buVisible.Click += new System.EventHandler(this.buVisible_Click);
            // 
            // TimePicker
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.buVisible);
            this.DoubleBuffered = true;
            this.Name = "TimePicker";
            this.Click += new System.EventHandler(this.TimePicker_Click);
            this.MouseMove += new System.Windows.Forms.MouseEventHandler(this.TimePicker_MouseMove);
            this.ResumeLayout(false);
        }

        private System.Windows.Forms.Button buVisible;
    }
}

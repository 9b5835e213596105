using System;
using System.Drawing;
using System.Windows.Forms;
using WindowsApplication1;

// A host for the TimePicker: it sets a start time and shows the picked time when TimeChanged fires.
static class Program
{
    [STAThread]
    static void Main()
    {
        Form form = new Form();
        form.Text = "TimePicker";
        form.ClientSize = new Size(220, 220);
        Label label = new Label();
        label.Location = new Point(10, 180);
        TimePicker picker = new TimePicker();
        picker.Location = new Point(10, 10);
        picker.Time = new DateTime(2000, 1, 1, 9, 45, 0);
        label.Text = picker.Time.ToString("HH:mm");
        picker.TimeChanged += delegate { label.Text = picker.Time.ToString("HH:mm"); };
        form.Controls.Add(picker);
        form.Controls.Add(label);
        Application.Run(form);
    }
}

using System;
using System.Drawing;
using System.Reflection;
using System.Windows.Forms;
using WindowsApplication1;
using Xunit;

public class TimePickerTests
{
    // Clicks as the mouse does: the control's Click handler reads the position from MouseEventArgs.
    class Picker : TimePicker
    {
        public void ClickAt(Point p)
        {
            OnClick(new MouseEventArgs(MouseButtons.Left, 1, p.X, p.Y, 0));
        }

        // The centre of a cell of the control's own layout (rectsAm, rectsStunden, rectsMinuten).
        public Point Cell(string rects, int index)
        {
            Rectangle[] r = (Rectangle[])typeof(TimePicker).GetField(rects, BindingFlags.NonPublic | BindingFlags.Instance).GetValue(this);
            return new Point(r[index].X + r[index].Width / 2, r[index].Y + r[index].Height / 2);
        }
    }

    const int Vormittags = 0, Nachmittags = 1;

    [Fact]
    public void ClicksOnHourMinuteAndHalfOfTheDaySetTheTime()
    {
        Picker picker = new Picker();
        picker.Time = new DateTime(2000, 1, 1, 9, 45, 0);
        int changed = 0;
        picker.TimeChanged += delegate { changed++; };

        picker.ClickAt(picker.Cell("rectsStunden", 3));
        Assert.Equal("03:45", picker.Time.ToString("HH:mm"));
        picker.ClickAt(picker.Cell("rectsMinuten", 20));
        Assert.Equal("03:20", picker.Time.ToString("HH:mm"));
        picker.ClickAt(picker.Cell("rectsAm", Nachmittags));
        Assert.Equal("15:20", picker.Time.ToString("HH:mm"));
        // In the afternoon an hour cell counts from 12 on.
        picker.ClickAt(picker.Cell("rectsStunden", 11));
        Assert.Equal("23:20", picker.Time.ToString("HH:mm"));
        picker.ClickAt(picker.Cell("rectsAm", Vormittags));
        Assert.Equal("11:20", picker.Time.ToString("HH:mm"));
        Assert.Equal(5, changed);
    }

    [Fact]
    public void AClickOnNoCellLeavesTheTime()
    {
        Picker picker = new Picker();
        picker.Time = new DateTime(2000, 1, 1, 15, 20, 0);
        // The top left corner lies in no cell; the half of the day already chosen changes nothing.
        picker.ClickAt(new Point(1, 1));
        picker.ClickAt(picker.Cell("rectsAm", Nachmittags));
        Assert.Equal("15:20", picker.Time.ToString("HH:mm"));
    }

    [Fact]
    public void TheVButtonHidesTheControl()
    {
        Form form = new Form();
        Picker picker = new Picker();
        form.Controls.Add(picker);
        form.Show();
        Button v = (Button)picker.Controls.Find("buVisible", false)[0];
        Assert.Equal("V", v.Text);
        v.PerformClick();
        Assert.False(picker.Visible);
        Assert.True(form.Visible);
        form.Close();
    }
}

/*
 * A control whose text is shown by one of two child views, both created on demand and docked to
 * fill. Text that DiagnosticsFormatter recognizes is formatted and shown in a MessageView; any
 * other text goes to a shadow label. In design mode the text stays in the base control and is
 * painted directly. Message 791, when it reaches WndProc, sets a flag so that the next paint
 * forwards that message, with the paint's device context, to the message view.
 */
using System;
using System.Windows.Forms;
using System.Drawing;

internal sealed class LicensedTextControl : Control
{
 public LicensedTextControl()
 {
  SetStyle(ControlStyles.SupportsTransparentBackColor, true);
 }
 protected override void Dispose(bool disposing)
 {
  // Errors raised while disposing the message view are swallowed, so the label is still disposed.
  base.Dispose(disposing);
  if (messageView != null){
   try{
    ((IDisposable)messageView).Dispose();
    messageView = null;
   }
   catch{
   }
  }
  if (shadowLabel != null){
   shadowLabel.Dispose();
   shadowLabel = null;
  }
 }
 public override string Text
 {
  // Returns the text of whichever child is in front, or null if neither child exists yet.
  get{
   if (DesignMode == true)
   return base.Text;
   if (showsMessage == true && messageView != null)
   return messageView.GetMessage();
   if (shadowLabel != null)
   return shadowLabel.Text;
   return null;
  }
  set{
   if (DesignMode == true){
    base.Text = value;
    Invalidate();
    return;
   }
   // The first formatted text creates the message view, and later plain text creates the label.
   // Both children can then exist, and BringToFront decides which one shows.
   lock (this){
    if (DiagnosticsFormatter.IsFormatted(value) == true){
     if (showsMessage == false && messageView == null){
      messageView = new MessageView();
      messageView.Dock = DockStyle.Fill;
      Controls.Add(messageView);
     }
     showsMessage = true;
     messageView.BringToFront();
     messageView.SetMessage(DiagnosticsFormatter.Format(value, HostInfo.GetCurrent()).ToString());
    } else{
     EnsureLabel();
     showsMessage = false;
     shadowLabel.BringToFront();
     shadowLabel.Text = value;
    }
   }
  }
 }
 /// <summary>
 /// Copies the colours and font once. Later font and fore colour changes are passed on by the
 /// overrides below, but back colour is not.
 /// </summary>
 private void EnsureLabel()
 {
  if (shadowLabel == null){
   shadowLabel = new DeployLX.Licensing.v5.ShadowLabel();
   shadowLabel.BackColor = BackColor;
   shadowLabel.ForeColor = ForeColor;
   shadowLabel.Font = Font;
   shadowLabel.Dock = DockStyle.Fill;
   Controls.Add(shadowLabel);
  }
 }
 protected override void WndProc(ref Message m)
 {
  if (m.Msg == 791)
  printPending = true;
  base.WndProc(ref m);
 }
 protected override void OnPaint(PaintEventArgs e)
 {
  base.OnPaint(e);
  // The flag is cleared even when the message view is not showing, so a print is forwarded at most
  // once per message.
  if (printPending){
   if (showsMessage == true){
    System.IntPtr hdc = e.Graphics.GetHdc();
    NativeMethods.SendMessage(messageView.Handle, 791u, hdc, (System.IntPtr) 22);
    e.Graphics.ReleaseHdc(hdc);
   }
   printPending = false;
  }
  // In design mode, formatted text is shown as a fixed looked-up placeholder at the origin; plain
  // text is drawn within the control's bounds.
  if (DesignMode == true){
   if (DiagnosticsFormatter.IsFormatted(base.Text) == true){
    System.Drawing.SolidBrush brush = new System.Drawing.SolidBrush(ForeColor);
    try{
     e.Graphics.DrawString(StringLookup.Get(1484084775), Font, brush, 0f, 0f, StringFormat.GenericDefault);
    }
    finally{
     ((System.IDisposable)brush).Dispose();
    }
   } else{
    System.Drawing.SolidBrush textBrush = new System.Drawing.SolidBrush(ForeColor);
    try{
     e.Graphics.DrawString(base.Text, Font, textBrush, new RectangleF(0f, 0f, Width, Height), StringFormat.GenericDefault);
    }
    finally{
     ((System.IDisposable)textBrush).Dispose();
    }
   }
  }
 }
 /// <summary>
 /// Keeps the label in step with the control's fore colour.
 /// </summary>
 protected override void OnForeColorChanged(System.EventArgs e)
 {
  if (shadowLabel != null){
   shadowLabel.ForeColor = ForeColor;
  }
  base.OnForeColorChanged(e);
 }
 protected override void OnFontChanged(System.EventArgs e)
 {
  if (shadowLabel != null){
   shadowLabel.Font = Font;
  }
  base.OnFontChanged(e);
 }
 private MessageView messageView;
 private Label shadowLabel;
 private bool showsMessage;
 private bool printPending;
}

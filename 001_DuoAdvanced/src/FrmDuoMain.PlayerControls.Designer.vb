Partial Class FrmDuoMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents VideoGrabber1 As VidGrab.VideoGrabber
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents TiedostoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LopetaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MuokkaaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AsetuksetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VideoGrabber2 As VidGrab.VideoGrabber
    Friend WithEvents btnPlay1 As System.Windows.Forms.Button
    Friend WithEvents btnPlayslow1 As System.Windows.Forms.Button
    Friend WithEvents btnPause1 As System.Windows.Forms.Button
    Friend WithEvents btnStop1 As System.Windows.Forms.Button
    Friend WithEvents TrackBar1 As System.Windows.Forms.TrackBar
    Friend WithEvents TrackBar2 As System.Windows.Forms.TrackBar
    Friend WithEvents chkSync As System.Windows.Forms.CheckBox
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents btnOpenfile1 As System.Windows.Forms.Button
    Friend WithEvents btnOpenfile2 As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents OpenFileDialog2 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnStop2 As System.Windows.Forms.Button
    Friend WithEvents btnPause2 As System.Windows.Forms.Button
    Friend WithEvents btnPlayslow2 As System.Windows.Forms.Button
    Friend WithEvents btnPlay2 As System.Windows.Forms.Button
    Friend WithEvents lblDuration1 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents lblDuration2 As System.Windows.Forms.Label
    Friend WithEvents btnCapture As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbtnAV As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnVideo As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnAudio As System.Windows.Forms.RadioButton
    Friend WithEvents chkSyncRec As System.Windows.Forms.CheckBox
    Friend WithEvents VU1l As System.Windows.Forms.Panel
    Friend WithEvents AvaaTallennuskansioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents KuvasuhdeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SkaalattuToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AlkuperäinenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VenytettyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SkaalattuToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AlkupToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VenytettyToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem

End Class

Partial Class TowerForm
	Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

	Public WithEvents picSpace7 As System.Windows.Forms.PictureBox
	Public WithEvents picSpace6 As System.Windows.Forms.PictureBox
	Public WithEvents picSpace5 As System.Windows.Forms.PictureBox
	Public WithEvents picSpace4 As System.Windows.Forms.PictureBox
	Public WithEvents picSpace3 As System.Windows.Forms.PictureBox
	Public WithEvents picSpace2 As System.Windows.Forms.PictureBox
	Public WithEvents picSpace1 As System.Windows.Forms.PictureBox
	Friend WithEvents ActionMenuItem As System.Windows.Forms.MenuItem
#End Region

End Class

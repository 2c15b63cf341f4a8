Namespace Auction_Tote_Board
Partial Class frmController
    Inherits System.Windows.Forms.Form

    Friend WithEvents Button138 As System.Windows.Forms.Button
    Friend WithEvents Button139 As System.Windows.Forms.Button
    Friend WithEvents Button140 As System.Windows.Forms.Button
    Friend WithEvents Button141 As System.Windows.Forms.Button
    Friend WithEvents Button142 As System.Windows.Forms.Button
    Friend WithEvents Button143 As System.Windows.Forms.Button
    Friend WithEvents Button144 As System.Windows.Forms.Button
    Friend WithEvents Button145 As System.Windows.Forms.Button
    Friend WithEvents Button146 As System.Windows.Forms.Button
    Friend WithEvents Button147 As System.Windows.Forms.Button
    Friend WithEvents Button148 As System.Windows.Forms.Button
    Friend WithEvents Button149 As System.Windows.Forms.Button
    Friend WithEvents Button150 As System.Windows.Forms.Button
    Friend WithEvents Button151 As System.Windows.Forms.Button
    Friend WithEvents Button152 As System.Windows.Forms.Button
    Friend WithEvents Button153 As System.Windows.Forms.Button
    Friend WithEvents Button154 As System.Windows.Forms.Button
    Friend WithEvents Button155 As System.Windows.Forms.Button
    Friend WithEvents Button156 As System.Windows.Forms.Button
    Friend WithEvents Button157 As System.Windows.Forms.Button
    Friend WithEvents Button158 As System.Windows.Forms.Button
    Friend WithEvents Button159 As System.Windows.Forms.Button
    Friend WithEvents Button160 As System.Windows.Forms.Button
    Friend WithEvents Button161 As System.Windows.Forms.Button
    Friend WithEvents Button162 As System.Windows.Forms.Button
    Friend WithEvents Button163 As System.Windows.Forms.Button
    Friend WithEvents Button164 As System.Windows.Forms.Button
    Friend WithEvents Button165 As System.Windows.Forms.Button
    Friend WithEvents Button166 As System.Windows.Forms.Button
    Friend WithEvents Button167 As System.Windows.Forms.Button
    Friend WithEvents Button168 As System.Windows.Forms.Button
    Friend WithEvents Button169 As System.Windows.Forms.Button
    Friend WithEvents Button170 As System.Windows.Forms.Button
    Friend WithEvents Button171 As System.Windows.Forms.Button
    Friend WithEvents Button172 As System.Windows.Forms.Button
    Friend WithEvents Button173 As System.Windows.Forms.Button
    Friend WithEvents Button174 As System.Windows.Forms.Button
    Friend WithEvents Button175 As System.Windows.Forms.Button
    Friend WithEvents Button176 As System.Windows.Forms.Button
    Friend WithEvents Button177 As System.Windows.Forms.Button
    Friend WithEvents Button178 As System.Windows.Forms.Button
    Friend WithEvents txtPrice8 As System.Windows.Forms.TextBox
    Friend WithEvents txtPrice7 As System.Windows.Forms.TextBox
    Friend WithEvents Button179 As System.Windows.Forms.Button
    Friend WithEvents txtPrice6 As System.Windows.Forms.TextBox
    Friend WithEvents Button180 As System.Windows.Forms.Button
    Friend WithEvents txtPrice5 As System.Windows.Forms.TextBox
    Friend WithEvents Button181 As System.Windows.Forms.Button
    Friend WithEvents txtPrice4 As System.Windows.Forms.TextBox
    Friend WithEvents Button182 As System.Windows.Forms.Button
    Friend WithEvents txtPrice3 As System.Windows.Forms.TextBox
    Friend WithEvents Button183 As System.Windows.Forms.Button
    Friend WithEvents txtPrice2 As System.Windows.Forms.TextBox
    Friend WithEvents Button184 As System.Windows.Forms.Button
    Friend WithEvents txtPrice1 As System.Windows.Forms.TextBox
    Friend WithEvents Button185 As System.Windows.Forms.Button
    Friend WithEvents btnCalc As System.Windows.Forms.Button
End Class
End Namespace

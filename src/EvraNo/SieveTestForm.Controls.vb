Namespace EvraNo
Partial Public Class SieveTestForm

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each control is a Friend WithEvents field, so any code in the assembly can reach it, and
    ''' handlers on this class can attach with a Handles clause; assigning a new control to a field
    ''' unhooks those handlers from the old one and hooks them to the new one.
    ''' </summary>
    Friend WithEvents NextMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents SecondaryMenuItem As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A Panel is a container, so moving, hiding or disabling it also affects every control added
    ''' to it as a child.
    ''' </summary>
    Friend WithEvents ContentPanel As System.Windows.Forms.Panel
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents SubtitleLabel As System.Windows.Forms.Label
    Friend WithEvents HintLabel As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' A TextBox holds its input as a String in Text, so any mass, volume or size typed here must
    ''' be parsed before it can be used in arithmetic.
    ''' </summary>
    Friend WithEvents D95TextBox As System.Windows.Forms.TextBox
    Friend WithEvents DescriptionLabel As System.Windows.Forms.Label
    Friend WithEvents LargestParticleTextBox As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Labels only display text and take no input from the user.
    ''' </summary>
    Friend WithEvents ErrorLabel As System.Windows.Forms.Label
    Friend WithEvents WarningLabel As System.Windows.Forms.Label
    Friend WithEvents InfoLabel As System.Windows.Forms.Label
    Friend WithEvents NoteLabel As System.Windows.Forms.Label
    Friend WithEvents MassFractionGt40mmDecimalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MassFractionGt40mmTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DateLabel As System.Windows.Forms.Label
    Friend WithEvents TimeLabel As System.Windows.Forms.Label
    Friend WithEvents TotalLabel As System.Windows.Forms.Label
    Friend WithEvents MassFractionGt16mmDecimalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MassFractionGt16mmTextBox As System.Windows.Forms.TextBox
    Friend WithEvents StockLabel As System.Windows.Forms.Label
    Friend WithEvents QuantityLabel As System.Windows.Forms.Label
    Friend WithEvents PriceLabel As System.Windows.Forms.Label
    Friend WithEvents MassFractionGt8mmDecimalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MassFractionGt8mmTextBox As System.Windows.Forms.TextBox
    Friend WithEvents RemarksLabel As System.Windows.Forms.Label
    Friend WithEvents ReferenceLabel As System.Windows.Forms.Label
    Friend WithEvents OwnerLabel As System.Windows.Forms.Label
    Friend WithEvents SieveSampleVolumeDecimalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SieveSampleVolumeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ZoneLabel As System.Windows.Forms.Label
    Friend WithEvents RegionLabel As System.Windows.Forms.Label
    Friend WithEvents CountryLabel As System.Windows.Forms.Label
    Friend WithEvents SieveSampleMassDecimalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SieveSampleMassTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FaxLabel As System.Windows.Forms.Label
    Friend WithEvents DrillGrabDiameterTextBox As System.Windows.Forms.TextBox
    Friend WithEvents GrabCountTextBox As System.Windows.Forms.TextBox
    Friend WithEvents HeadingLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' A MenuItem raises Click when chosen from the menu, and WithEvents lets a handler on this
    ''' class respond to it.
    ''' </summary>
    Friend WithEvents ExitMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents SaveMenuItem As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Each Button raises Click when tapped.
    ''' </summary>
    Friend WithEvents CalculateD95Button As System.Windows.Forms.Button
    ''' <summary>
    ''' InputPanel controls the Windows CE on-screen keyboard: its Enabled property shows or hides
    ''' it, and EnabledChanged fires whenever that changes.
    ''' </summary>
    Friend WithEvents KeyboardPanel As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents DefaultGrabCountButton As System.Windows.Forms.Button
    Friend WithEvents DefaultDrillGrabDiameterButton As System.Windows.Forms.Button
    Friend WithEvents ResetButton As System.Windows.Forms.Button
End Class
End Namespace

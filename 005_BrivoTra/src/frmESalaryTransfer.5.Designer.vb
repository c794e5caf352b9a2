Partial Class frmESalaryTransfer
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim CellType470 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType471 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType472 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType473 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType474 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType475 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType476 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType477 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType478 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType479 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType480 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType481 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType482 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType483 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType484 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType485 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType486 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType487 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType488 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType489 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType490 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType491 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType492 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType493 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType494 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType495 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType496 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType497 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType498 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType499 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType500 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType501 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType502 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType503 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType504 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType505 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType506 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType507 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType508 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType509 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType510 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType511 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType512 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType513 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType514 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType515 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType516 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType517 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType518 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType519 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType520 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType521 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType522 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType523 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType524 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType525 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType526 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType527 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType528 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType529 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType530 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType531 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType532 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType533 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType534 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType535 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType536 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType537 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType538 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType539 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType540 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType541 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType542 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType543 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType544 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType545 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType546 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType547 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType548 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType549 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType550 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType551 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType552 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType553 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType554 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType555 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType556 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType557 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType558 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType559 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType560 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType561 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType562 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType563 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType564 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType565 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType566 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType567 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType568 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType569 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType570 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType571 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType572 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType573 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType574 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType575 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType576 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType577 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType578 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType579 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType580 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType581 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType582 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType583 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType584 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType585 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType586 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType587 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType588 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim CellType589 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType590 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim BevelBorder1 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered)
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim CellType591 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType592 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType593 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType594 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CellType595 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        sprSaraswatBank_Sheet1.Cells.Get(382, 2).CellType = CellType470
        sprSaraswatBank_Sheet1.Cells.Get(383, 2).CellType = CellType471
        sprSaraswatBank_Sheet1.Cells.Get(384, 2).CellType = CellType472
        sprSaraswatBank_Sheet1.Cells.Get(385, 2).CellType = CellType473
        sprSaraswatBank_Sheet1.Cells.Get(386, 2).CellType = CellType474
        sprSaraswatBank_Sheet1.Cells.Get(387, 2).CellType = CellType475
        sprSaraswatBank_Sheet1.Cells.Get(388, 2).CellType = CellType476
        sprSaraswatBank_Sheet1.Cells.Get(389, 2).CellType = CellType477
        sprSaraswatBank_Sheet1.Cells.Get(390, 2).CellType = CellType478
        sprSaraswatBank_Sheet1.Cells.Get(391, 2).CellType = CellType479
        sprSaraswatBank_Sheet1.Cells.Get(392, 2).CellType = CellType480
        sprSaraswatBank_Sheet1.Cells.Get(393, 2).CellType = CellType481
        sprSaraswatBank_Sheet1.Cells.Get(394, 2).CellType = CellType482
        sprSaraswatBank_Sheet1.Cells.Get(395, 2).CellType = CellType483
        sprSaraswatBank_Sheet1.Cells.Get(396, 2).CellType = CellType484
        sprSaraswatBank_Sheet1.Cells.Get(397, 2).CellType = CellType485
        sprSaraswatBank_Sheet1.Cells.Get(398, 2).CellType = CellType486
        sprSaraswatBank_Sheet1.Cells.Get(399, 2).CellType = CellType487
        sprSaraswatBank_Sheet1.Cells.Get(400, 2).CellType = CellType488
        sprSaraswatBank_Sheet1.Cells.Get(401, 2).CellType = CellType489
        sprSaraswatBank_Sheet1.Cells.Get(402, 2).CellType = CellType490
        sprSaraswatBank_Sheet1.Cells.Get(403, 2).CellType = CellType491
        sprSaraswatBank_Sheet1.Cells.Get(404, 2).CellType = CellType492
        sprSaraswatBank_Sheet1.Cells.Get(405, 2).CellType = CellType493
        sprSaraswatBank_Sheet1.Cells.Get(406, 2).CellType = CellType494
        sprSaraswatBank_Sheet1.Cells.Get(407, 2).CellType = CellType495
        sprSaraswatBank_Sheet1.Cells.Get(408, 2).CellType = CellType496
        sprSaraswatBank_Sheet1.Cells.Get(409, 2).CellType = CellType497
        sprSaraswatBank_Sheet1.Cells.Get(410, 2).CellType = CellType498
        sprSaraswatBank_Sheet1.Cells.Get(411, 2).CellType = CellType499
        sprSaraswatBank_Sheet1.Cells.Get(412, 2).CellType = CellType500
        sprSaraswatBank_Sheet1.Cells.Get(413, 2).CellType = CellType501
        sprSaraswatBank_Sheet1.Cells.Get(414, 2).CellType = CellType502
        sprSaraswatBank_Sheet1.Cells.Get(415, 2).CellType = CellType503
        sprSaraswatBank_Sheet1.Cells.Get(416, 2).CellType = CellType504
        sprSaraswatBank_Sheet1.Cells.Get(417, 2).CellType = CellType505
        sprSaraswatBank_Sheet1.Cells.Get(418, 2).CellType = CellType506
        sprSaraswatBank_Sheet1.Cells.Get(419, 2).CellType = CellType507
        sprSaraswatBank_Sheet1.Cells.Get(420, 2).CellType = CellType508
        sprSaraswatBank_Sheet1.Cells.Get(421, 2).CellType = CellType509
        sprSaraswatBank_Sheet1.Cells.Get(422, 2).CellType = CellType510
        sprSaraswatBank_Sheet1.Cells.Get(423, 2).CellType = CellType511
        sprSaraswatBank_Sheet1.Cells.Get(424, 2).CellType = CellType512
        sprSaraswatBank_Sheet1.Cells.Get(425, 2).CellType = CellType513
        sprSaraswatBank_Sheet1.Cells.Get(426, 2).CellType = CellType514
        sprSaraswatBank_Sheet1.Cells.Get(427, 2).CellType = CellType515
        sprSaraswatBank_Sheet1.Cells.Get(428, 2).CellType = CellType516
        sprSaraswatBank_Sheet1.Cells.Get(429, 2).CellType = CellType517
        sprSaraswatBank_Sheet1.Cells.Get(430, 2).CellType = CellType518
        sprSaraswatBank_Sheet1.Cells.Get(431, 2).CellType = CellType519
        sprSaraswatBank_Sheet1.Cells.Get(432, 2).CellType = CellType520
        sprSaraswatBank_Sheet1.Cells.Get(433, 2).CellType = CellType521
        sprSaraswatBank_Sheet1.Cells.Get(434, 2).CellType = CellType522
        sprSaraswatBank_Sheet1.Cells.Get(435, 2).CellType = CellType523
        sprSaraswatBank_Sheet1.Cells.Get(436, 2).CellType = CellType524
        sprSaraswatBank_Sheet1.Cells.Get(437, 2).CellType = CellType525
        sprSaraswatBank_Sheet1.Cells.Get(438, 2).CellType = CellType526
        sprSaraswatBank_Sheet1.Cells.Get(439, 2).CellType = CellType527
        sprSaraswatBank_Sheet1.Cells.Get(440, 2).CellType = CellType528
        sprSaraswatBank_Sheet1.Cells.Get(441, 2).CellType = CellType529
        sprSaraswatBank_Sheet1.Cells.Get(442, 2).CellType = CellType530
        sprSaraswatBank_Sheet1.Cells.Get(443, 2).CellType = CellType531
        sprSaraswatBank_Sheet1.Cells.Get(444, 2).CellType = CellType532
        sprSaraswatBank_Sheet1.Cells.Get(445, 2).CellType = CellType533
        sprSaraswatBank_Sheet1.Cells.Get(446, 2).CellType = CellType534
        sprSaraswatBank_Sheet1.Cells.Get(447, 2).CellType = CellType535
        sprSaraswatBank_Sheet1.Cells.Get(448, 2).CellType = CellType536
        sprSaraswatBank_Sheet1.Cells.Get(449, 2).CellType = CellType537
        sprSaraswatBank_Sheet1.Cells.Get(450, 2).CellType = CellType538
        sprSaraswatBank_Sheet1.Cells.Get(451, 2).CellType = CellType539
        sprSaraswatBank_Sheet1.Cells.Get(452, 2).CellType = CellType540
        sprSaraswatBank_Sheet1.Cells.Get(453, 2).CellType = CellType541
        sprSaraswatBank_Sheet1.Cells.Get(454, 2).CellType = CellType542
        sprSaraswatBank_Sheet1.Cells.Get(455, 2).CellType = CellType543
        sprSaraswatBank_Sheet1.Cells.Get(456, 2).CellType = CellType544
        sprSaraswatBank_Sheet1.Cells.Get(457, 2).CellType = CellType545
        sprSaraswatBank_Sheet1.Cells.Get(458, 2).CellType = CellType546
        sprSaraswatBank_Sheet1.Cells.Get(459, 2).CellType = CellType547
        sprSaraswatBank_Sheet1.Cells.Get(460, 2).CellType = CellType548
        sprSaraswatBank_Sheet1.Cells.Get(461, 2).CellType = CellType549
        sprSaraswatBank_Sheet1.Cells.Get(462, 2).CellType = CellType550
        sprSaraswatBank_Sheet1.Cells.Get(463, 2).CellType = CellType551
        sprSaraswatBank_Sheet1.Cells.Get(464, 2).CellType = CellType552
        sprSaraswatBank_Sheet1.Cells.Get(465, 2).CellType = CellType553
        sprSaraswatBank_Sheet1.Cells.Get(466, 2).CellType = CellType554
        sprSaraswatBank_Sheet1.Cells.Get(467, 2).CellType = CellType555
        sprSaraswatBank_Sheet1.Cells.Get(468, 2).CellType = CellType556
        sprSaraswatBank_Sheet1.Cells.Get(469, 2).CellType = CellType557
        sprSaraswatBank_Sheet1.Cells.Get(470, 2).CellType = CellType558
        sprSaraswatBank_Sheet1.Cells.Get(471, 2).CellType = CellType559
        sprSaraswatBank_Sheet1.Cells.Get(472, 2).CellType = CellType560
        sprSaraswatBank_Sheet1.Cells.Get(473, 2).CellType = CellType561
        sprSaraswatBank_Sheet1.Cells.Get(474, 2).CellType = CellType562
        sprSaraswatBank_Sheet1.Cells.Get(475, 2).CellType = CellType563
        sprSaraswatBank_Sheet1.Cells.Get(476, 2).CellType = CellType564
        sprSaraswatBank_Sheet1.Cells.Get(477, 2).CellType = CellType565
        sprSaraswatBank_Sheet1.Cells.Get(478, 2).CellType = CellType566
        sprSaraswatBank_Sheet1.Cells.Get(479, 2).CellType = CellType567
        sprSaraswatBank_Sheet1.Cells.Get(480, 2).CellType = CellType568
        sprSaraswatBank_Sheet1.Cells.Get(481, 2).CellType = CellType569
        sprSaraswatBank_Sheet1.Cells.Get(482, 2).CellType = CellType570
        sprSaraswatBank_Sheet1.Cells.Get(483, 2).CellType = CellType571
        sprSaraswatBank_Sheet1.Cells.Get(484, 2).CellType = CellType572
        sprSaraswatBank_Sheet1.Cells.Get(485, 2).CellType = CellType573
        sprSaraswatBank_Sheet1.Cells.Get(486, 2).CellType = CellType574
        sprSaraswatBank_Sheet1.Cells.Get(487, 2).CellType = CellType575
        sprSaraswatBank_Sheet1.Cells.Get(488, 2).CellType = CellType576
        sprSaraswatBank_Sheet1.Cells.Get(489, 2).CellType = CellType577
        sprSaraswatBank_Sheet1.Cells.Get(490, 2).CellType = CellType578
        sprSaraswatBank_Sheet1.Cells.Get(491, 2).CellType = CellType579
        sprSaraswatBank_Sheet1.Cells.Get(492, 2).CellType = CellType580
        sprSaraswatBank_Sheet1.Cells.Get(493, 2).CellType = CellType581
        sprSaraswatBank_Sheet1.Cells.Get(494, 2).CellType = CellType582
        sprSaraswatBank_Sheet1.Cells.Get(495, 2).CellType = CellType583
        sprSaraswatBank_Sheet1.Cells.Get(496, 2).CellType = CellType584
        sprSaraswatBank_Sheet1.Cells.Get(497, 2).CellType = CellType585
        sprSaraswatBank_Sheet1.Cells.Get(498, 2).CellType = CellType586
        sprSaraswatBank_Sheet1.Cells.Get(499, 2).CellType = CellType587
        Me.sprSaraswatBank_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Sr. No."
        Me.sprSaraswatBank_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Product Code"
        Me.sprSaraswatBank_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Account No."
        Me.sprSaraswatBank_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Branch Code"
        Me.sprSaraswatBank_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Branch Name"
        Me.sprSaraswatBank_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Emp Code"
        Me.sprSaraswatBank_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Name"
        Me.sprSaraswatBank_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "Amount"
        Me.sprSaraswatBank_Sheet1.ColumnHeader.DefaultStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprSaraswatBank_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprSaraswatBank_Sheet1.ColumnHeader.Rows.Get(0).Height = 29.0!
        CellType588.DecimalPlaces = 0
        CellType588.MaximumValue = 10000000.0R
        CellType588.MinimumValue = -10000000.0R
        Me.sprSaraswatBank_Sheet1.Columns.Get(0).CellType = CellType588
        Me.sprSaraswatBank_Sheet1.Columns.Get(0).Label = "Sr. No."
        Me.sprSaraswatBank_Sheet1.Columns.Get(1).Label = "Product Code"
        Me.sprSaraswatBank_Sheet1.Columns.Get(1).Width = 134.0!
        Me.sprSaraswatBank_Sheet1.Columns.Get(2).CellType = CellType589
        Me.sprSaraswatBank_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprSaraswatBank_Sheet1.Columns.Get(2).Label = "Account No."
        Me.sprSaraswatBank_Sheet1.Columns.Get(2).Width = 142.0!
        Me.sprSaraswatBank_Sheet1.Columns.Get(3).Label = "Branch Code"
        Me.sprSaraswatBank_Sheet1.Columns.Get(3).Width = 107.0!
        Me.sprSaraswatBank_Sheet1.Columns.Get(4).Label = "Branch Name"
        Me.sprSaraswatBank_Sheet1.Columns.Get(4).Width = 155.0!
        Me.sprSaraswatBank_Sheet1.Columns.Get(5).Label = "Emp Code"
        Me.sprSaraswatBank_Sheet1.Columns.Get(5).Width = 86.0!
        Me.sprSaraswatBank_Sheet1.Columns.Get(6).Label = "Name"
        Me.sprSaraswatBank_Sheet1.Columns.Get(6).Width = 156.0!
        CellType590.DecimalPlaces = 2
        CellType590.MaximumValue = 99999999999999.0R
        CellType590.MinimumValue = 0R
        Me.sprSaraswatBank_Sheet1.Columns.Get(7).CellType = CellType590
        Me.sprSaraswatBank_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprSaraswatBank_Sheet1.Columns.Get(7).Label = "Amount"
        Me.sprSaraswatBank_Sheet1.Columns.Get(7).Width = 92.0!
        Me.sprSaraswatBank_Sheet1.DefaultStyle.Border = BevelBorder1
        Me.sprSaraswatBank_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        CType(Me.sprSaraswatBank_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = False
        Me.sprSaraswatBank_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'optFormat4
        '
        Me.optFormat4.AutoSize = True
        Me.optFormat4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.optFormat4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optFormat4.Location = New System.Drawing.Point(896, 54)
        Me.optFormat4.Margin = New System.Windows.Forms.Padding(4)
        Me.optFormat4.Name = "optFormat4"
        Me.optFormat4.Size = New System.Drawing.Size(92, 21)
        Me.optFormat4.TabIndex = 15
        Me.optFormat4.TabStop = True
        Me.optFormat4.Text = "Format 4"
        Me.optFormat4.UseVisualStyleBackColor = True
        '
        'sprFile4
        '
        Me.sprFile4.About = "3.0.2004.2005"
        Me.sprFile4.AccessibleDescription = "sprFile4, Sheet1, Row 0, Column 0, "
        Me.sprFile4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprFile4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprFile4.ContextMenuStrip = Me.ContextMenuStrip1
        Me.sprFile4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprFile4.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprFile4.Location = New System.Drawing.Point(6, 86)
        Me.sprFile4.Margin = New System.Windows.Forms.Padding(4)
        Me.sprFile4.Name = "sprFile4"
        Me.sprFile4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprFile4.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprFile4_Sheet1})
        Me.sprFile4.Size = New System.Drawing.Size(1041, 614)
        Me.sprFile4.TabIndex = 16
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprFile4.TextTipAppearance = TipAppearance2
        Me.sprFile4.Visible = False
        Me.sprFile4.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'sprFile4_Sheet1
        '
        Me.sprFile4_Sheet1.Reset()
        Me.sprFile4_Sheet1.SheetName = "Sheet1"
        Me.sprFile4_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprFile4_Sheet1.ColumnCount = 5
        Me.sprFile4_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "NAME OF THE EMPLOYEE"
        Me.sprFile4_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "BANK ACCOUNT No."
        Me.sprFile4_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "BANK NAME"
        Me.sprFile4_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "IFSC"
        Me.sprFile4_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "AMOUNT"
        Me.sprFile4_Sheet1.ColumnHeader.Rows.Get(0).Height = 49.0!
        Me.sprFile4_Sheet1.Columns.Get(0).CellType = CellType591
        Me.sprFile4_Sheet1.Columns.Get(0).Label = "NAME OF THE EMPLOYEE"
        Me.sprFile4_Sheet1.Columns.Get(0).Width = 236.0!
        Me.sprFile4_Sheet1.Columns.Get(1).CellType = CellType592
        Me.sprFile4_Sheet1.Columns.Get(1).Label = "BANK ACCOUNT No."
        Me.sprFile4_Sheet1.Columns.Get(1).Width = 156.0!
        Me.sprFile4_Sheet1.Columns.Get(2).CellType = CellType593
        Me.sprFile4_Sheet1.Columns.Get(2).Label = "BANK NAME"
        Me.sprFile4_Sheet1.Columns.Get(2).Width = 184.0!
        Me.sprFile4_Sheet1.Columns.Get(3).CellType = CellType594
        Me.sprFile4_Sheet1.Columns.Get(3).Label = "IFSC"
        Me.sprFile4_Sheet1.Columns.Get(3).Resizable = False
        Me.sprFile4_Sheet1.Columns.Get(3).Width = 140.0!
        Me.sprFile4_Sheet1.Columns.Get(4).CellType = CellType595
        Me.sprFile4_Sheet1.Columns.Get(4).Label = "AMOUNT"
        Me.sprFile4_Sheet1.Columns.Get(4).Resizable = False
        Me.sprFile4_Sheet1.Columns.Get(4).Width = 106.0!
        CType(Me.sprFile4_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = False
        Me.sprFile4_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'frmESalaryTransfer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1057, 734)
        Me.Controls.Add(Me.sprFile4)
        Me.Controls.Add(Me.optFormat4)
        Me.Controls.Add(Me.sprFile)
        Me.Controls.Add(Me.sprSaraswatBank)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cboOperator)
        Me.Controls.Add(Me.optFormat3)
        Me.Controls.Add(Me.optFormat2)
        Me.Controls.Add(Me.txtAmount)
        Me.Controls.Add(Me.optFormat1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblFileName)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.sprFile2)
        Me.Controls.Add(Me.sprEtransferFile)
        Me.Controls.Add(Me.sprFile3)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "frmESalaryTransfer"
        Me.Text = "e-Transfer"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.sprEtransferFile, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.sprEtransferFile_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprFile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprFile_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprFile2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprFile2_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprFile3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprFile3_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprSaraswatBank, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprSaraswatBank_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprFile4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprFile4_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

<!DOCTYPE html>
<html__directionforarabic>
<head>
	<meta charset="<?php echo PAGE_ENCODING; ?>">
	<meta name="viewport" content="<?php echo META_VIEWPORT; ?>">
	<title><?php echo Html::escape(SITE_NAME); ?></title>
	<link rel="icon" href="<?php echo SITE_ADDR . SITE_FAVICON; ?>">
	__themecssinclude
	<link rel="stylesheet" href="<?php echo SITE_ADDR; ?>assets/css/__pagefontcss.css">
	<link rel="stylesheet" href="<?php echo SITE_ADDR; ?>assets/css/custom-style.css">
</head>
<body __pagebodyid class="info-page">
	<?php echo Html::flash_msg(); ?>
	<main id="main-content" class="container"><?php $this->render_body(); ?></main>
	__themejsinclude
	<script src="<?php echo SITE_ADDR; ?>assets/js/plugins-init.js"></script>
	<script src="<?php echo SITE_ADDR; ?>assets/js/page-scripts.js"></script>
</body>
</html>

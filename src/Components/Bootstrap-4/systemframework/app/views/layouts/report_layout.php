<?php $report = $this->export_settings; /* The printable page of an export: its title, paper size and orientation (render_export). */ ?>
<!DOCTYPE html>
<html>
<head>
	<meta charset="<?php echo PAGE_ENCODING; ?>">
	<title><?php echo Html::escape($report['title']); ?></title>
	<style>
		@page { size: <?php echo Html::escape($report['paper'] . ' ' . $report['orientation']); ?>; margin: 1cm; }
		body { font-family: sans-serif; font-size: 12px; }
		table { border-collapse: collapse; width: 100%; }
		th, td { border: 1px solid #999; padding: 4px; text-align: left; }
		.export-buttons, .pagination, .btn, form { display: none; }
	</style>
</head>
<body class="report-page">
	<h3><?php echo Html::escape($report['title']); ?></h3>
	<?php $this->render_body(); ?>
	<script src="<?php echo SITE_ADDR; ?>assets/js/page-scripts.js"></script>
</body>
</html>

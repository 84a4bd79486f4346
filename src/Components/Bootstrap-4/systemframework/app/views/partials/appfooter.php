<footer id="app-footer" class="container-fluid py-3 text-muted small">
	&copy; <?php echo date('Y') . ' ' . Html::escape(SITE_NAME); ?>
	__applanguagechange
</footer>
